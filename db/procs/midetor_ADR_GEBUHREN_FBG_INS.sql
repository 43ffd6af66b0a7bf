-- midetor_ADR_GEBUHREN_FBG_INS @ID_ADR, @ID_USERS: a new fee of an address; returns its ID (the fees tab writes the rest).
INSERT INTO ADR_GEBUHREN_FBG (ID_ADR, ID_USERS, DATUM) VALUES (@ID_ADR, @ID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
