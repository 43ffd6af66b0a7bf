-- wfp_REP_ADR_SEL @ID_ADRs, @ID_KLEINKUNDE_VERM: the addresses whose IDs are in @ID_ADRs (a comma list or one ID,
-- also with a leading 0) for a report's letterhead; @ID_KLEINKUNDE_VERM (small customers) is not used here.
SELECT ADR.ID, ADR.KURZ AS KURZBEZEICHNUNG, ADR.NUMMER, ADR.ANREDE, ADR.FIRMA, ADR.VORNAME, ADR.NAME, ADR.STRASSE,
       ADR.PLZ, ADR.ORT, ADR.LAND AS T_NATIONENLANG,
       ISNULL(ADR.FIRMA, '') + ', ' + ISNULL(ADR.STRASSE, '') + ', ' + ISNULL(ADR.PLZ, '') + ' ' + ISNULL(ADR.ORT, '') AS FULL_ADR,
       ISNULL(ADR.FIRMA, '') + ' ' + ISNULL(ADR.STRASSE, '') + ' ' + ISNULL(ADR.PLZ, '') + ' ' + ISNULL(ADR.ORT, '') AS ADRESSE
FROM ADR
WHERE ADR.ID = CAST(@ID_ADRs AS INT)
   OR ',' + REPLACE(@ID_ADRs, ' ', '') + ',' LIKE '%,' + CAST(ADR.ID AS NVARCHAR(20)) + ',%'
