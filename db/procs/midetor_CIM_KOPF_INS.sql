-- midetor_CIM_KOPF_INS @pID_ACL, @pID_USERS, @pNUMMER: a new rail consignment note (F_CIM's first save) with its free-field
-- row; returns its ID (the form writes the rest).
INSERT INTO CIM_KOPF (NUMMER, DATUM, ID_ACL, ID_USERS) VALUES (@pNUMMER, GETDATE(), @pID_ACL, @pID_USERS);
SELECT SCOPE_IDENTITY() AS ID;
