-- wfp_VERTRAG_KOPF_INS @pIdAcl, @pIdUsers, @pIdUsersAnderung, @pNummer, @pTypKatAdr: a new contract head with number
-- @pNummer, of the (first) address category of type @pTypKatAdr, for organisation @pIdAcl, dated today; returns its ID.
INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG, DATUM)
VALUES (@pNummer, (SELECT MIN(ID) FROM T_KAT_ADRESS WHERE TYP = @pTypKatAdr), @pIdAcl, @pIdUsers, @pIdUsersAnderung, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
