-- wfp_BM_KOPF_ELDAT_EXPORT_DOKUMENT @pID_KOPF, @pID_USERS, @pID_ACL: the ELDAT smart document of a wood provision notice
-- (C_EldatExport), one row: its number (BM_NAME, in the file's name), the organisation that issues it, the delivery term,
-- the pick-up period and the external remark; the notice's date as the status's creation time.
SELECT BM_KOPF.NAME AS BM_NAME,
       ACL.LANG AS COMPANY,
       N'BM_KOPF_' + CAST(BM_KOPF.ID AS NVARCHAR(20)) AS UUID,
       T_LIEFERART.LANG AS DELIVERY_TERM,
       BM_KOPF.DATUM_ABFUHR_VON AS TRANS_CLEARANCE_DATE,
       CAST(DATEDIFF(day, BM_KOPF.DATUM_ABFUHR_VON, BM_KOPF.DATUM_ABFUHR_BIS) AS FLOAT) AS TRANS_PERIOD_DAYS,
       BM_KOPF.BEMERKUNG_EXTERN AS DEL_INF_TEXT,
       BM_KOPF.DATUM AS CREATION_DATETIME
FROM BM_KOPF
LEFT JOIN ACL ON ACL.ID = BM_KOPF.ID_ACL
LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART
WHERE BM_KOPF.ID = @pID_KOPF;
