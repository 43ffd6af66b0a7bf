-- wfp_OBRINO_KOPF_INS @pNAME, @pID_T_OBRINO_MASSNAHMEN, @pID_ACL, @pID_USER: the header of a measure's copy (C_OBRINO.Copy, the
-- measures' ribbon Kopieren); its ID in the first cell. C_OBRINO.Copy then copies the fields and rows of the source.
-- wfp_ is this procedure's other name (midetor_OBRINO_KOPF_INS).
INSERT INTO OBRINO_KOPF (NAME, ID_T_OBRINO_MASSNAHMEN, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG)
VALUES (@pNAME, @pID_T_OBRINO_MASSNAHMEN, @pID_ACL, @pID_USER, @pID_USER, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
