-- midetor_ADR_BANK_INS @ID_ADR, @DAT_VON, @ID_USERS: a new bank account of an address; returns its ID (the tab writes the rest).
INSERT INTO ADR_BANK (ID_ADR, DAT_VON, ID_USERS, DATUM) VALUES (@ID_ADR, @DAT_VON, @ID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
