-- wfp_OBRINO_EINSATZFLAECHE_DEL @pID: deletes a measure's planned area with its position (ucOBRINO_Flache's delete, in the grid
-- and on the map).
DELETE FROM GEO_POSITION WHERE ID IN (SELECT ID_GEO_POSITION FROM OBRINO_EINSATZFLAECHE WHERE ID = @pID);
DELETE FROM OBRINO_EINSATZFLAECHE WHERE ID = @pID;
