-- wfp_ADR_DEL @ID, @ID_USERS: deletes the address with its district shares.
DELETE FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB = @ID;
DELETE FROM ADR WHERE ID = @ID;
