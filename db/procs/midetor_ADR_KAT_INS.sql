-- midetor_ADR_KAT_INS @ID_ADR, @ID_T_KAT_ADRESS, @ID_USERS: a category ticked on the address's category tab (the tab
-- saves every ticked one each time: one that the address has already stays once).
INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS)
SELECT @ID_ADR, @ID_T_KAT_ADRESS WHERE NOT EXISTS (SELECT 1 FROM ADR_KAT WHERE ID_ADR = @ID_ADR AND ID_T_KAT_ADRESS = @ID_T_KAT_ADRESS);
