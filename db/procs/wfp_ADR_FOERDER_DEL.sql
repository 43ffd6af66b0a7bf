-- wfp_ADR_FOERDER_DEL @ID, @ID_USERS: deletes an address's subsidy with its service calculations (the subsidies tab).
DELETE FROM ADR_FORDER_LEISTUNGSKALKULATION WHERE ID_ADR_FORDER = @ID;
DELETE FROM ADR_FOERDER WHERE ID = @ID;
