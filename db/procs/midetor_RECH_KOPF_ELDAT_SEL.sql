-- midetor_RECH_KOPF_ELDAT_SEL @pID_RECH_KOPF, @pID_USERS, @pID_ACL: wfp_RECH_KOPF_ELDAT_SEL under the name the code calls by default; midetor_ is this procedure's other name.
SELECT '<Rechnung><Nummer>' + REPLACE(REPLACE(REPLACE(ISNULL(RECH_KOPF.NUMMER, ''), '&', '&amp;'), '<', '&lt;'), '>', '&gt;') + '</Nummer>'
    + '<Datum>' + ISNULL(CONVERT(NVARCHAR(10), RECH_KOPF.DATUM_RECH, 120), '') + '</Datum>'
    + '<Kunde>' + REPLACE(REPLACE(REPLACE(ISNULL(ADR.NUMMER, ''), '&', '&amp;'), '<', '&lt;'), '>', '&gt;') + '</Kunde></Rechnung>' AS XML
FROM RECH_KOPF
LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU
WHERE RECH_KOPF.ID = @pID_RECH_KOPF;
