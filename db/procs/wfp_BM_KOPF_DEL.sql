-- wfp_BM_KOPF_DEL @pIdKopf: deletes a wood provision notice (c_BM.delete, inside its transaction, after its check
-- cust_wfp_BM_KOPF_DEL_PRUF) with its links to timber entries, its free fields, documents, EUDR links, map sheets and map drawings;
-- the timber entries themselves stay.
DELETE FROM GEO_POSITION WHERE ID IN (SELECT ID_GEO_POSITION FROM BM_KOPF_GEO WHERE ID_BM_KOPF = @pIdKopf);
DELETE FROM BM_KOPF_GEO WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_HAB WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_KOPF_FREE WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_KOPF_DOKUMENTE WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_EUDR_KOPF WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_KOPF_KARTE WHERE ID_BM_KOPF = @pIdKopf;
DELETE FROM BM_KOPF WHERE ID = @pIdKopf;
