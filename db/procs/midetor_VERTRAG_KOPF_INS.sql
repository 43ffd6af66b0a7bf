-- midetor_VERTRAG_KOPF_INS @pIdAcl, @pIdUsers, @pIdUsersAnderung, @pNummer, @pTypKatAdr: a new contract head (the contract
-- form's first save, ucVertragKopf_edit); returns its ID; midetor_ is this procedure's other name (wfp_VERTRAG_KOPF_INS).
INSERT INTO VERTRAG_KOPF (NUMMER, ID_T_KAT_ADRESS, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM_ANDERUNG, DATUM)
VALUES (@pNummer, (SELECT MIN(ID) FROM T_KAT_ADRESS WHERE TYP = @pTypKatAdr), @pIdAcl, @pIdUsers, @pIdUsersAnderung, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
