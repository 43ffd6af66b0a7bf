-- wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_INS @pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS: a new delivery confirmation with its number,
-- its number counter and the key its exchange records name it by (GUID), as midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_INS makes it;
-- 021 C_LogistikComm.CreateAnlieferunFromTransport copies its transport order's fields into it next; returns its ID.
INSERT INTO ANLIEFERBESTAETIGUNG (NUMMER, NUMBER_, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG, IST_VORLAGE)
VALUES (@pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS, @pID_USERS, GETDATE(), GETDATE(), 0);
UPDATE ANLIEFERBESTAETIGUNG SET GUID = N'DC-' + CAST(ID AS NVARCHAR(20)) WHERE ID = SCOPE_IDENTITY();
SELECT SCOPE_IDENTITY() AS ID;
