-- cust_wfp_REP_OBRINO_KOPF_SEL @pID_OBRINO_KOPF: the customer's measure sheet (026 R_OBRINO_Massnahme, the measure's print
-- item, C_OBRINO); with no customer rules the measure @pID_OBRINO_KOPF itself: its key and name.
SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME
FROM OBRINO_KOPF
WHERE OBRINO_KOPF.ID = @pID_OBRINO_KOPF
