-- wfp_OBRINO_KOPF_DEL @pIdObrinoKopf: a measure deleted from its node (C_OBRINO.Delete); it is marked deleted, and the
-- measures' list (C_Gen_PlanOBRINO) leaves out what DATUM_GELOESCHT marks.
UPDATE OBRINO_KOPF SET DATUM_GELOESCHT = GETDATE() WHERE ID = @pIdObrinoKopf;
