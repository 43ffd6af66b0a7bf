-- midetor_ADR_GR_INS @ID_ADR, @ID_T_GR_ADRESS, @ID_USERS: puts an address into a group ticked on the category tab.
INSERT INTO ADR_GR (ID_ADR, ID_T_GR_ADRESS, ID_USERS, DATUM) VALUES (@ID_ADR, @ID_T_GR_ADRESS, @ID_USERS, GETDATE());
