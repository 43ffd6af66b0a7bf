-- wfp_BRIRIVO_TRANSPORTAUFTRAG_INS @pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS: a new transport order of the organisation with
-- its number and the number's counter, and the key its exchange records name it by (GUID); ucBRIRIVO_ControlsTA.SaveData
-- writes its fields next (021 C_LogistikComm's pre-freight order copies them); returns its ID.
INSERT INTO TRANSPORTAUFTRAG (NUMMER, NUMBER_, ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG, IST_VORLAGE)
VALUES (@pNUMMER, @pNUMBER_, @pID_ACL, @pID_USERS, @pID_USERS, GETDATE(), GETDATE(), 0);
UPDATE TRANSPORTAUFTRAG SET GUID = N'TO-' + CAST(ID AS NVARCHAR(20)) WHERE ID = SCOPE_IDENTITY();
SELECT SCOPE_IDENTITY() AS ID;
