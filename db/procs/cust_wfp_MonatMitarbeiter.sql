-- cust_wfp_MonatMitarbeiter @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the employee's monthly report (R_LohnMitarbeiterMonth,
-- ribbon report ARBEIT02): each day of the period for each employee in @ID_ADR (a comma list), its weekday (Tag) and
-- whether it is a weekend day, with the employee's time records of that day: order (AuftragNr, Auftrag) and hours (Std,
-- the booked MENGE). A day without records is one row without order and hours. Stellenprozent (the job percentage) has
-- no table in db/: NULL. @bAbschliessen (closing the month) is taken and not used.
WITH TAGE (DATUM) AS (
    SELECT CAST(@dateVon AS DATE)
    UNION ALL
    SELECT DATEADD(day, 1, DATUM) FROM TAGE WHERE DATUM < CAST(@dateBis AS DATE)
)
SELECT ADR.ID AS ID_ADR_ARB, TAGE.DATUM AS Datum,
       CASE DATEPART(weekday, TAGE.DATUM) WHEN 1 THEN 'So' WHEN 2 THEN 'Mo' WHEN 3 THEN 'Di' WHEN 4 THEN 'Mi' WHEN 5 THEN 'Do' WHEN 6 THEN 'Fr' ELSE 'Sa' END AS Tag,
       CASE WHEN DATEPART(weekday, TAGE.DATUM) IN (1, 7) THEN 1 ELSE 0 END AS IST_WOCHENEND,
       AUFTRAG_KOPF.NUMMER AS AuftragNr, AUFTRAG_KOPF.NAME AS Auftrag, Z.MENGE AS Std, NULL AS Stellenprozent
FROM TAGE
INNER JOIN ADR ON ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(ADR.ID AS NVARCHAR(20)) + ',%'
LEFT JOIN ZEIT_ERFASSUNG Z ON Z.ID_ADR_ARB = ADR.ID AND CAST(Z.DATUM_BUCHUNG AS DATE) = TAGE.DATUM AND Z.ID_WARENKATALOG IS NULL
LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = Z.ID_AUFTRAG_KOPF
ORDER BY ADR.ID, TAGE.DATUM, AUFTRAG_KOPF.NUMMER
