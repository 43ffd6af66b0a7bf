-- wfp_FBW_KOPF_KARTE_SEL @pID_FBW_KOPF, @pID_T_WALDDORT: the map images saved for the plan's stand (F_FBW_BetriebswerkMapImg;
-- the report's detail by ID_FBW_KOPF), the newest last.
SELECT K.ID, K.ID_FBW_KOPF, K.ID_T_QUASATOR, K.NAME, K.DATUM, K.KARTE
FROM FBW_KOPF_KARTE K
WHERE K.ID_FBW_KOPF = @pID_FBW_KOPF AND (@pID_T_WALDDORT = 0 OR K.ID_T_QUASATOR = @pID_T_WALDDORT)
ORDER BY K.ID;
