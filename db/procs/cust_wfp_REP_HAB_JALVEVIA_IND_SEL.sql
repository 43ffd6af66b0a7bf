-- cust_wfp_REP_HAB_JALVEVIA_IND_SEL @ID_KOPFs: the industry positions of a partner's timber data for the timber
-- lists in @ID_KOPFs. The partner's tables are not part of db/: the columns the report prints, no rows.
SELECT CAST(NULL AS INT) AS ID_HAB_KOPF, CAST(NULL AS NVARCHAR(20)) AS POS_ID, CAST(NULL AS NVARCHAR(50)) AS HOLZ_SORTIMENT,
       CAST(NULL AS NVARCHAR(20)) AS HA_ID, CAST(NULL AS NVARCHAR(20)) AS Q_REG_ID, CAST(NULL AS DECIMAL(18,3)) AS POS_MENGE,
       CAST(NULL AS NVARCHAR(20)) AS EH_POS_MENGE
WHERE 1 = 0
