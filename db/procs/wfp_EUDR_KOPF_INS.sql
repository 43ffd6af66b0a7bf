-- wfp_EUDR_KOPF_INS @pID_ACL, @pID_USERS: a new EUDR statement (C_EUDR.Neu from the EUDR node's Neu, RelationEUDR_New),
-- made for the organisation @pID_ACL; its ID in the first cell. The caller then writes its operator type and F_EUDR the rest.
INSERT INTO EUDR_KOPF (ID_ACL, ID_ACL_ORG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG)
VALUES (@pID_ACL, @pID_ACL, @pID_USERS, @pID_USERS, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
