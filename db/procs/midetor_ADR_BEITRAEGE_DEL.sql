-- midetor_ADR_BEITRAEGE_DEL @ID, @ID_USERS: deletes an address's contribution (the contributions tab); midetor_ is this
-- procedure's other name (wfp_ADR_BEITRAEGE_DEL).
DELETE FROM ADR_BEITRAEGE WHERE ID = @ID;
