-- wfp_ADR_DOKUMENTE_SEL @ID_ADR: the documents stored with an address (the documents tab ucAdrTabDokumente, the address
-- preview ucHtmlPreview), by name; the file itself is read by its ID.
SELECT ID, ID_ADR, DOKUMENT, BEMERKUNG, DATUM, DATUM_ANDERUNG
FROM ADR_DOKUMENTE
WHERE ID_ADR = @ID_ADR
ORDER BY DOKUMENT;
