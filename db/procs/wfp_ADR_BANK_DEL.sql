-- wfp_ADR_BANK_DEL @ID, @ID_USERS: deletes an address's bank account (the bank tab).
DELETE FROM ADR_BANK WHERE ID = @ID;
