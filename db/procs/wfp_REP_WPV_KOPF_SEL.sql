-- wfp_REP_WPV_KOPF_SEL @ID_WPVs: the forest-care contracts whose IDs are in @ID_WPVs (a comma list or one ID) for the
-- contract report (026 R_WPV01, the contract form's and the main window's print items, 020's module WPV01): number,
-- forestry year, remark, the owner's address (ADR_*), and the letterhead of the contract's organisation (its address:
-- name, street, place, phone, e-mail, logo).
SELECT WPV_KOPF.ID, WPV_KOPF.NUMMER, WPV_KOPF.BEMERKUNG, T_FWJ.KURZ AS T_FWJ_KURZ,
       ACL.ID_ADR AS ID_ADR_MANDANT, ISNULL(ACL_ADR.FIRMA, ACL_ADR.NAME) AS ADR_ACL_NAME, ACL_ADR.STRASSE AS ADR_ACL_STRASSE,
       ACL_ADR.PLZ AS ADR_ACL_PLZ, ACL_ADR.ORT AS ADR_ACL_ORT,
       ACL_ADR.TELEFON AS ADR_ACL_TELEFON, ACL_ADR.EMAIL AS ADR_ACL_EMAIL, ACL_ADR.LOGO AS ADR_ACL_LOGO,
       ADR.VORNAME AS ADR_VORNAME, ISNULL(ADR.NAME, ADR.FIRMA) AS ADR_NAME, ADR.STRASSE AS ADR_STRASSE, ADR.PLZ AS ADR_PLZ, ADR.ORT AS ADR_ORT
FROM WPV_KOPF
LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR
LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ
LEFT JOIN ACL ON ACL.ID = WPV_KOPF.ID_ACL
LEFT JOIN ADR ACL_ADR ON ACL_ADR.ID = ACL.ID_ADR
WHERE WPV_KOPF.ID = CAST(@ID_WPVs AS INT)
   OR ',' + REPLACE(@ID_WPVs, ' ', '') + ',' LIKE '%,' + CAST(WPV_KOPF.ID AS NVARCHAR(20)) + ',%'
