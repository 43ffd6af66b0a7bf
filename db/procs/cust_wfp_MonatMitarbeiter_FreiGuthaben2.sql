-- cust_wfp_MonatMitarbeiter_FreiGuthaben2 @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the free credits of kind 2 of the monthly
-- report (ADR_ARB_LOHN_FREI_GUTHABEN with TYP 2): each employee's credits booked up to the end of the period, with their
-- remark, date (Buchungsdatum) and hours (Stunden).
SELECT G.ID_ADR, G.BEMERKUNG AS Bemerkung, G.DATUM_FREI_GUTHABEN AS Buchungsdatum, G.GUTHABEN AS Stunden
FROM ADR_ARB_LOHN_FREI_GUTHABEN G
WHERE G.TYP = 2 AND ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(G.ID_ADR AS NVARCHAR(20)) + ',%'
  AND G.DATUM_FREI_GUTHABEN < DATEADD(day, 1, @dateBis)
ORDER BY G.ID_ADR, G.DATUM_FREI_GUTHABEN
