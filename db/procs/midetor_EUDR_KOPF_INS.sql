-- midetor_EUDR_KOPF_INS @pID_ACL, @pID_USERS: wfp_EUDR_KOPF_INS as ucEUDR.ActionSave names it (the header of a statement
-- saved before it has one); midetor_ is this procedure's other name.
INSERT INTO EUDR_KOPF (ID_ACL, ID_ACL_ORG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG)
VALUES (@pID_ACL, @pID_ACL, @pID_USERS, @pID_USERS, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
