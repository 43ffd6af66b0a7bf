-- cust_wfp_REP_BM_KOPF_POLTER_SEL @ID_BM_KOPF: a customer's own pile fields for the notice's prints (no customer fields:
-- no rows).
SELECT ID_BM_KOPF, ID_HAB FROM BM_HAB WHERE 1 = 0
