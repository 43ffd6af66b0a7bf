-- cust_wfp_REP_FORDER_LEISTUNGSKALKULATION_KOPF_SEL @pID_FOERDER_KOPF: the header of a customer's cost calculation of the
-- subsidy application (026 R_Foerder, C_Foerder's print); with no customer rules the application itself: its key and number.
SELECT FOERDER_KOPF.ID, FOERDER_KOPF.NUMMER
FROM FOERDER_KOPF
WHERE FOERDER_KOPF.ID = @pID_FOERDER_KOPF
