-- wfp_ADR_ZERT_DEL @ID, @ID_USERS: deletes one certificate of an address.
DELETE FROM ADR_ZERT WHERE ID = @ID
