-- midetor_HAB_INS @ID_HAB_KOPF, @ID_USERS, @ID_USERS_ANDERUNG: a new timber entry of a header with its empty additional-fields
-- row (028 C_Imp_JALVEVIA's industrial positions, c_hab, the stacked-stem and mobile imports); returns its ID, the caller
-- writes the entry's fields.
INSERT INTO HAB (ID_HAB_KOPF, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG) VALUES (@ID_HAB_KOPF, @ID_USERS, @ID_USERS_ANDERUNG, GETDATE(), GETDATE());
INSERT INTO HAB_ZUSATZ (ID_HAB) VALUES (IDENT_CURRENT('HAB'));
SELECT IDENT_CURRENT('HAB') AS ID;
