-- midetor_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_DC_SEL @pID_USERS, @pID_ACL, @pAction, @pIDsAanlieferbestaetigung, @pIsAssistent,
-- @pAssistentSource, @pChangedField, @DATA_...: the delivery confirmations a transport assistant's line may be delivered
-- under (ucGridTaAssitent.ValueDataTable_Anlieferung; the option SQLspBRIRIVO_TA_ASSISTENT_DC_SEL may name another
-- procedure): released, no template, no transport order on it yet, none the other lines hold (@pIDsAanlieferbestaetigung),
-- delivered to the line's delivery address or to none; those to that address first, then the latest released.
SELECT AN.ID, AN.NUMMER,
       CASE WHEN AN.ID_ADR_LIEFERUNG = @DATA_ID_ADR_LIEFERUNG THEN N'Ja' ELSE N'Nein' END AS IST_ZUGEORGNET,
       AN.DATUM_FREIGABE, VK.NUMMER AS VERTRAG_KOPF_NUMMER, BM.NUMMER AS BER_NR, AN.DATUM_VON, AN.DATUM_BIS
FROM ANLIEFERBESTAETIGUNG AN
LEFT JOIN VERTRAG_KOPF VK ON VK.ID = AN.ID_VERTRAG_KOPF
LEFT JOIN BEREITSMELDUNG BM ON BM.ID = AN.ID_BEREITSMELDUNG
WHERE AN.IST_VORLAGE = 0 AND AN.DATUM_FREIGABE IS NOT NULL
  AND NOT EXISTS (SELECT 1 FROM TRANSPORTAUFTRAG TA WHERE TA.ID_ANLIEFERBESTAETIGUNG = AN.ID)
  AND (AN.ID_ADR_LIEFERUNG IS NULL OR AN.ID_ADR_LIEFERUNG = @DATA_ID_ADR_LIEFERUNG)
  AND AN.ID NOT IN (SELECT ID FROM Split(@pIDsAanlieferbestaetigung))
ORDER BY IST_ZUGEORGNET, AN.DATUM_FREIGABE DESC;
