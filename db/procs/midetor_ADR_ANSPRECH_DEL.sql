-- midetor_ADR_ANSPRECH_DEL @ID, @ID_USERS: deletes an address's contact link (the contacts tab and the assigned addresses tab);
-- midetor_ is this procedure's other name (wfp_ADR_ANSPRECH_DEL).
DELETE FROM ADR_ANSPRECH WHERE ID = @ID;
