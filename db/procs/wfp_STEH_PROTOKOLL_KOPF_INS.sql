-- wfp_STEH_PROTOKOLL_KOPF_INS @pNummer, @pIdAcl, @pIdUSers, @pIdUsersAnderung: a new standing-timber protocol header;
-- returns its ID (its other fields are written by F_StehProtokol's save).
INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG)
VALUES (@pNummer, @pIdAcl, @pIdUSers, @pIdUsersAnderung, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
