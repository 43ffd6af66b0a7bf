-- wfp_REP_BM_KOPF_KARTE_SEL @ID_BM_KOPF: the notice's overview map for its prints (none stored: no row).
SELECT ID AS ID_BM_KOPF, KARTE FROM BM_KOPF WHERE ID = @ID_BM_KOPF AND KARTE IS NOT NULL
