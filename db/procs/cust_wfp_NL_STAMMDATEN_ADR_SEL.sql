-- cust_wfp_NL_STAMMDATEN_ADR_SEL @ID_BM_KOPF: the addresses sent to the logistics service, the notice's buyer and forwarder
-- (all addresses for NULL). No customer rules here: the addresses' own fields.
SELECT A.NUMMER, A.NAME, A.STRASSE, A.PLZ, A.ORT
FROM ADR A
WHERE @ID_BM_KOPF IS NULL
   OR A.ID IN (SELECT ID_ADR_KU FROM BM_KOPF WHERE ID = @ID_BM_KOPF UNION SELECT ID_ADR_TRANS FROM BM_KOPF WHERE ID = @ID_BM_KOPF);
