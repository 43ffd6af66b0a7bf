-- cust_wfp_REP_BM_KOPF_SEL @ID_BM_KOPF: a customer's own head fields for the notice's prints (no customer fields: no rows).
SELECT ID AS ID_BM_KOPF FROM BM_KOPF WHERE 1 = 0
