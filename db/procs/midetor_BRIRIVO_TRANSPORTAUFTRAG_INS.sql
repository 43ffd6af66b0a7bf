-- midetor_BRIRIVO_TRANSPORTAUFTRAG_INS @pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS: a new transport order of the organisation with
-- its number and the number's counter, and its exchange key (GUID): the copies of an order (C_BririvoTransport.Copy, 021
-- C_JALVEVIA_TDN's follow-up order) take their fields from the source next; returns its ID.
INSERT INTO TRANSPORTAUFTRAG (NUMMER, NUMBER_, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG, IST_VORLAGE)
VALUES (@pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS, @pID_USERS, GETDATE(), GETDATE(), 0);
UPDATE TRANSPORTAUFTRAG SET GUID = N'TO-' + CAST(ID AS NVARCHAR(20)) WHERE ID = SCOPE_IDENTITY();
SELECT SCOPE_IDENTITY() AS ID;
