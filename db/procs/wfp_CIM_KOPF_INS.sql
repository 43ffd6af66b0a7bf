-- wfp_CIM_KOPF_INS @pID_ACL, @pID_USERS, @pNUMMER: a new rail consignment note with its free-field row (C_CIM.Copy then
-- copies the source note's columns into both); returns its ID.
INSERT INTO CIM_KOPF (NUMMER, DATUM, ID_ACL, ID_USERS) VALUES (@pNUMMER, GETDATE(), @pID_ACL, @pID_USERS);
INSERT INTO CIM_KOPF_FREE (ID_CIM_KOPF) VALUES (SCOPE_IDENTITY());
SELECT ID_CIM_KOPF AS ID FROM CIM_KOPF_FREE WHERE ID = SCOPE_IDENTITY();
