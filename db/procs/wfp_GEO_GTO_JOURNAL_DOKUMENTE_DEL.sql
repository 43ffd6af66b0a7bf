-- wfp_GEO_GTO_JOURNAL_DOKUMENTE_DEL @ID: deletes a document of a free GIS object's journal entry (F_A_GTO).
DELETE FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID = @ID;
