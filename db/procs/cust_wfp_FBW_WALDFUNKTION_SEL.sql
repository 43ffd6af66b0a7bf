-- cust_wfp_FBW_WALDFUNKTION_SEL @pID_FBW_KOPF, @pID_T_WALDDORT: the stand's forest functions in the plan (the whole plan's
-- for stand 0, as the form shows before a stand is focused).
SELECT F.ID, F.ID_T_QUASATOR, Q.WO_KURZ, F.WALDFUNKTION, F.FLAECHE
FROM FBW_WALDFUNKTION F
LEFT JOIN T_QUASATOR Q ON Q.ID = F.ID_T_QUASATOR
WHERE F.ID_FBW_KOPF = @pID_FBW_KOPF AND (@pID_T_WALDDORT = 0 OR F.ID_T_QUASATOR = @pID_T_WALDDORT)
ORDER BY Q.WO_KURZ, F.ID;
