-- midetor_ADR_JOURNAL_DEL @ID, @ID_USERS: a journal entry of an address deleted (or a new one cancelled).
DELETE FROM ADR_JOURNAL WHERE ID = @ID;
