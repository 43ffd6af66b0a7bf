-- cust_wfp_MonatMitarbeiter_Zulagen @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the allowances of the monthly report: the
-- employees' time records of the period that book an article (the allowance, Zulagen) with its quantity (Menge) and unit,
-- with the day and the order.
SELECT Z.ID_ADR_ARB, CAST(Z.DATUM_BUCHUNG AS DATE) AS Datum,
       CASE DATEPART(weekday, Z.DATUM_BUCHUNG) WHEN 1 THEN 'So' WHEN 2 THEN 'Mo' WHEN 3 THEN 'Di' WHEN 4 THEN 'Mi' WHEN 5 THEN 'Do' WHEN 6 THEN 'Fr' ELSE 'Sa' END AS Tag,
       AUFTRAG_KOPF.NUMMER AS AuftragNr, AUFTRAG_KOPF.NAME AS Auftrag, WARENKATALOG.KURZ AS Zulagen, Z.MENGE AS Menge, T_ME.LANG AS T_ME_LANG
FROM ZEIT_ERFASSUNG Z
INNER JOIN WARENKATALOG ON WARENKATALOG.ID = Z.ID_WARENKATALOG
LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME
LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = Z.ID_AUFTRAG_KOPF
WHERE ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(Z.ID_ADR_ARB AS NVARCHAR(20)) + ',%'
  AND Z.DATUM_BUCHUNG >= @dateVon AND Z.DATUM_BUCHUNG < DATEADD(day, 1, @dateBis)
ORDER BY WARENKATALOG.KURZ, Z.DATUM_BUCHUNG
