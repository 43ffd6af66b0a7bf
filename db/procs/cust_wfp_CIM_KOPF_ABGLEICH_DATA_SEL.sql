-- cust_wfp_CIM_KOPF_ABGLEICH_DATA_SEL @pIDs_CIM, @pID_USERS, @pID_ACL: a customer's own columns for the notes listed for
-- reconciliation (F_CIM_Abgleich and F_CIM_AbgleichLfs add each column but ID_CIM_KOPF to their note rows). No customer
-- columns here: the key column alone, no rows.
SELECT ID AS ID_CIM_KOPF FROM CIM_KOPF WHERE 1 = 0;
