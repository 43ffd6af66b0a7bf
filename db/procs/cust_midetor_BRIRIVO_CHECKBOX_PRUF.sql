-- cust_midetor_BRIRIVO_CHECKBOX_PRUF @pID, @pTYPE, @pACTION, @pID_USERS, @pID_ACL: a customer's own check before a logistics
-- record's state is set (@pTYPE its table, @pACTION FREIGABE, ABGESCHLOSSEN, ...; a kind INFO/FEHLER/SICHER and its text).
-- No customer check here: no row, the action goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
