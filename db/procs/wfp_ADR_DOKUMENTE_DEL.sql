-- wfp_ADR_DOKUMENTE_DEL @ID, @ID_USERS: deletes a document stored with an address (the documents tab, C_SyncADR).
DELETE FROM ADR_DOKUMENTE WHERE ID = @ID;
