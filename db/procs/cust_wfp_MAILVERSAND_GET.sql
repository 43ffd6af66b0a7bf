-- cust_wfp_MAILVERSAND_GET @pIDs_KOPF, @pMODUL, @pID_USERS, @pID_ACL: the customer's hook that queues the records
-- @pIDs_KOPF (comma-separated) of the module or node @pMODUL in the dispatch module (028 C_VersandMail.AddDataForSend, from
-- every module's Email/Druck item and the nodes' dispatch items); it answers the queued mails' IDs (column ID), which the
-- dispatch module then sends or prints. No rule of its own: one mail a record, from the dispatch account's sender, to the
-- mail address of the record's address (an invoice's, offer's or contract's customer, an order's client, a delivery
-- notice's customer or carrier, a subsidy's forest owner, an address itself); a record without one is queued for print.
-- A record already queued and not yet started is not queued twice.
INSERT INTO MAILVERSAND (MODUL, ID_KOPF, ID_ADR, AN, VON, BETREFF, DATUM, IST_EMAIL, IST_BEARBEITUNG, IST_INTERN, ID_USERS, ID_ACL)
SELECT @pMODUL, R.ID, R.ID_ADR, A.EMAIL,
    (SELECT MAIL_FROM FROM EINST_EMAIL WHERE PROPERTY_NAME = N'VERSANDMODUL' AND PROFILE_NAME IS NULL),
    @pMODUL + N' ' + CAST(R.ID AS NVARCHAR(20)), GETDATE(),
    CASE WHEN ISNULL(A.EMAIL, N'') <> N'' THEN 1 ELSE 0 END, 0, 0, @pID_USERS, @pID_ACL
FROM (SELECT K.ID,
        CASE WHEN @pMODUL = N'F_Rech' OR @pMODUL LIKE N'RECHFA%' THEN (SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = K.ID)
             WHEN @pMODUL = N'F_Angebot' THEN (SELECT ID_ADR_KU FROM ANGEBOT_KOPF WHERE ID = K.ID)
             WHEN @pMODUL = N'F_Vertrag' OR @pMODUL LIKE N'HOLZVERTRAGE%' THEN (SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = K.ID)
             WHEN @pMODUL LIKE N'F_Auftrag.%' THEN (SELECT ID_ADR_AUFTRAGGEBER FROM AUFTRAG_KOPF WHERE ID = K.ID)
             WHEN @pMODUL = N'F_BM.Kunde' THEN (SELECT ID_ADR_KU FROM BM_KOPF WHERE ID = K.ID)
             WHEN @pMODUL = N'F_BM.Spediteur' THEN (SELECT ID_ADR_TRANS FROM BM_KOPF WHERE ID = K.ID)
             WHEN @pMODUL = N'F_Foerder' THEN (SELECT ID_ADR_WB FROM FOERDER_KOPF WHERE ID = K.ID)
             WHEN @pMODUL LIKE N'ADR%' THEN K.ID
        END AS ID_ADR
      FROM (SELECT DISTINCT ID FROM dbo.Split(@pIDs_KOPF) WHERE ID > 0) K) R
LEFT JOIN ADR A ON A.ID = R.ID_ADR
WHERE NOT EXISTS (SELECT 1 FROM MAILVERSAND M WHERE M.MODUL = @pMODUL AND M.ID_KOPF = R.ID AND M.DATUM_SENDEN_START IS NULL);
SELECT ID FROM MAILVERSAND
WHERE MODUL = @pMODUL AND DATUM_SENDEN_START IS NULL AND ID_KOPF IN (SELECT ID FROM dbo.Split(@pIDs_KOPF))
ORDER BY ID;
