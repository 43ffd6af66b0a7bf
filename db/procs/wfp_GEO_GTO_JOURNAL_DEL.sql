-- wfp_GEO_GTO_JOURNAL_DEL @ID: deletes a free GIS object's journal entry with its documents (F_A_GTO's journal tab).
DELETE FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID_GEO_GTO_JOURNAL = @ID;
DELETE FROM GEO_GTO_JOURNAL WHERE ID = @ID;
