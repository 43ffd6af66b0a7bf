-- cust_wfp_MonatMitarbeiter_Dienst @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the long-service awards of the monthly
-- report: each employee's awards booked up to the end of the period (ADR_ARB_LOHN_DIENSTALTGESCHENK): its remark (DAG),
-- date (Buchungsdatum) and hours (Stunden).
SELECT D.ID_ADR, D.BEMERKUNG AS DAG, D.DATUM_DIENSTALTGESCHENK AS Buchungsdatum, D.GUTHABEN AS Stunden
FROM ADR_ARB_LOHN_DIENSTALTGESCHENK D
WHERE ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(D.ID_ADR AS NVARCHAR(20)) + ',%'
  AND D.DATUM_DIENSTALTGESCHENK < DATEADD(day, 1, @dateBis)
ORDER BY D.ID_ADR, D.DATUM_DIENSTALTGESCHENK
