-- midetor_ADR_GEBUHREN_FBG_DEL @ID, @ID_USERS: deletes an address's fee (the fees tab); midetor_ is this procedure's other name
-- (wfp_ADR_GEBUHREN_FBG_DEL).
DELETE FROM ADR_GEBUHREN_FBG WHERE ID = @ID;
