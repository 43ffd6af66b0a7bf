-- midetor_ZEIT_KOMM_GEHEN_INS @ID_ACL, @ID_USERS, @DATUM_BUCHUNG, @ID_ADR_ARB: a new clock-in/out record of a worker on a
-- booking day (its times are written by F_Zeit_Komm_Gehen's save); returns its ID.
INSERT INTO ZEIT_KOMM_GEHEN (ID_ACL, ID_USERS, ID_USERS_ANDERUNG, ID_ADR_ARB, DATUM_BUCHUNG, DATUM_ANDERUNG)
VALUES (@ID_ACL, @ID_USERS, @ID_USERS, @ID_ADR_ARB, @DATUM_BUCHUNG, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
