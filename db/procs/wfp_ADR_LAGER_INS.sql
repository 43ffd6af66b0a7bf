-- wfp_ADR_LAGER_INS @ID_ADR, @ID_USERS, @NAME: a new storage place of an address; returns its ID (the storage places
-- tab writes the rest).
INSERT INTO ADR_LAGERPLATZ (ID_ADR, LAGERNAME, ID_USERS, DATUM) VALUES (@ID_ADR, @NAME, @ID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
