-- midetor_ADR_ARB_LOHN_INS @ID_ADR, @ID_USERS: the wage row of an address; returns its ID (the wage tab writes the rest).
INSERT INTO ADR_ARB_LOHN (ID_ADR, ID_USERS, DATUM) VALUES (@ID_ADR, @ID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
