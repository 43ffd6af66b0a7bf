-- midetor_ADR_ANSPRECH_INS @ID_ADR, @ID_ADR_ANSPP, @ID_USERS: a new contact (the address @ID_ADR_ANSPP) of an address;
-- returns its ID (the tab writes the rest).
INSERT INTO ADR_ANSPRECH (ID_ADR, ID_ADR_ANSPP, ID_USERS, DATUM) VALUES (@ID_ADR, @ID_ADR_ANSPP, @ID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
