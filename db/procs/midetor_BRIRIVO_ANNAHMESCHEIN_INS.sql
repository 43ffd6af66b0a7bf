-- midetor_BRIRIVO_ANNAHMESCHEIN_INS @pID_ACL, @pID_USERS, @pID_USERS_ANDERUNG: a new acceptance slip of the organisation with the key its exchange
-- records name it by (GUID); a copy of a slip (C_BririvoAnnahmeschein) takes its fields from the source next; returns its ID.
INSERT INTO ANNAHMESCHEIN (ID_ACL_ORG, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG, IST_VORLAGE)
VALUES (@pID_ACL, @pID_ACL, @pID_USERS, @pID_USERS_ANDERUNG, GETDATE(), GETDATE(), 0);
UPDATE ANNAHMESCHEIN SET GUID = N'AN-' + CAST(ID AS NVARCHAR(20)) WHERE ID = SCOPE_IDENTITY();
SELECT SCOPE_IDENTITY() AS ID;
