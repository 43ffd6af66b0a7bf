-- midetor_ADR_KAT_DEL @ID, @ID_USERS: a category unticked on the address's category tab.
DELETE FROM ADR_KAT WHERE ID = @ID;
