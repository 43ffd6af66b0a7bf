-- cust_wfp_REP_HAB_JALVEVIA_ESTPRO_SEL @ID_KOPFs: the estimate positions of a partner's timber data for the timber
-- lists in @ID_KOPFs. The partner's tables are not part of db/: the columns the report prints, no rows.
SELECT CAST(NULL AS INT) AS ID_HAB_KOPF, CAST(NULL AS NVARCHAR(20)) AS HA_ID, CAST(NULL AS NVARCHAR(20)) AS Q_REG_ID,
       CAST(NULL AS DECIMAL(18,2)) AS LAENGE_GEM_VK, CAST(NULL AS DECIMAL(18,1)) AS MD_GER, CAST(NULL AS DECIMAL(18,3)) AS FM_VOL_OR
WHERE 1 = 0
