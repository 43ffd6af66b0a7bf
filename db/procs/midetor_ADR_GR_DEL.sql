-- midetor_ADR_GR_DEL @ID, @ID_USERS: takes an address out of a group unticked on the category tab; midetor_ is this
-- procedure's other name (wfp_ADR_GR_DEL).
DELETE FROM ADR_GR WHERE ID = @ID;
