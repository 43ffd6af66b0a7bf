-- midetor_ADR_JOURNAL_DOKUMENTE_DEL @ID, @ID_USERS: deletes a document of an address's journal entry (the journal tab);
-- midetor_ is this procedure's other name (wfp_ADR_JOURNAL_DOKUMENTE_DEL).
DELETE FROM ADR_JOURNAL_DOKUMENTE WHERE ID = @ID;
