-- cust_midetor_CIM_KOPF_ABGLEICH_DATA_ZUORDNEN @pIDs_CIM, @pIDs_DATA, @pTYP, @pID_USERS, @pID_ACL: a customer's own proposal
-- which timber groups (@pTYP: HAB_KOPF, LOS or POLTER IDs of @pIDs_DATA) go with which listed note (F_CIM_Abgleich's
-- prefill). No customer rule here: no proposal (the user picks the groups).
SELECT CAST(NULL AS INT) AS ID_CIM_KOPF, CAST(NULL AS INT) AS ID_DATA WHERE 1 = 0;
