-- cust_wfp_MonatMitarbeiter_Ferienkontrol @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the holiday control of the monthly
-- report: each employee's holiday credits booked up to the end of the period (ADR_ARB_LOHN_FERIENGUT): its remark
-- (Ferien), date (Buchungsdatum) and hours (Stunden).
SELECT F.ID_ADR, F.BEMERKUNG AS Ferien, F.DATUM_FERIEN AS Buchungsdatum, F.GUTHABEN AS Stunden
FROM ADR_ARB_LOHN_FERIENGUT F
WHERE ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(F.ID_ADR AS NVARCHAR(20)) + ',%'
  AND F.DATUM_FERIEN < DATEADD(day, 1, @dateBis)
ORDER BY F.ID_ADR, F.DATUM_FERIEN
