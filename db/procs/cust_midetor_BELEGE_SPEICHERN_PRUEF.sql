-- cust_midetor_BELEGE_SPEICHERN_PRUEF @pIdBELEGE_KOPF, @pIdBELEGE, @pID_USERS, @pID_ACL: a customer's own check of a
-- receipt's saved line (F_Belege.CustPrufungungBelegSpeichern: a kind INFO/FEHLER/SICHER and its text; no row blocks the
-- save). No customer rules here: one row of kind OK, the save goes on without a message.
SELECT CAST(N'OK' AS NVARCHAR(20)) AS TYP, CAST(N'' AS NVARCHAR(255)) AS TEXT;
