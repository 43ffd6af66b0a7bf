-- wfp_BRIRIVO_LIEFERSCHEIN_INS @pID_ACL, @pID_USERS, @pID_USERS_ANDERUNG: a new delivery note of the organisation with the
-- key its exchange records name it by (GUID), as C_BririvoLieferschein's copy makes it before it fills it from its source; returns its ID.
INSERT INTO LIEFERSCHEIN (ID_ACL_ORG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG, IST_VORLAGE)
VALUES (@pID_ACL, @pID_USERS, @pID_USERS_ANDERUNG, GETDATE(), GETDATE(), 0);
UPDATE LIEFERSCHEIN SET GUID = N'TDN-' + CAST(ID AS NVARCHAR(20)) WHERE ID = SCOPE_IDENTITY();
SELECT SCOPE_IDENTITY() AS ID;
