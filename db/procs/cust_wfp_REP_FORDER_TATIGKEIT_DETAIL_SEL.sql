-- cust_wfp_REP_FORDER_TATIGKEIT_DETAIL_SEL @pID_FOERDER_KOPF: a customer's activities of the subsidy application's cost calculation
-- (026 R_Foerder, detail of cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL by ID_FORDER_KOPF); none with no customer
-- rules: the key alone, no row.
SELECT FOERDER_KOPF.ID AS ID_FORDER_KOPF
FROM FOERDER_KOPF
WHERE FOERDER_KOPF.ID = @pID_FOERDER_KOPF AND 1 = 0
