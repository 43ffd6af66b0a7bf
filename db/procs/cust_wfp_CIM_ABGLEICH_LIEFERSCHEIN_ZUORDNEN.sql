-- cust_wfp_CIM_ABGLEICH_LIEFERSCHEIN_ZUORDNEN @pIDs_CIM_KOPF, @pIDs_LIEFERSCHEIN_DETAIL, @pID_USERS, @pID_ACL: a customer's own
-- proposal which listed delivery note lines go with which listed note (F_CIM_AbgleichLfs's prefill). No customer rule here:
-- no proposal (the user picks the lines).
SELECT CAST(NULL AS INT) AS ID_CIM_KOPF, CAST(NULL AS INT) AS ID_LIEFERSCHEIN_DETAIL WHERE 1 = 0;
