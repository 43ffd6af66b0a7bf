-- cust_wfp_MonatMitarbeiter_Gleitzeitsaldo @dateVon, @dateBis, @ID_ADR, @bAbschliessen: the flexitime balance of the monthly
-- report: for each employee in @ID_ADR and each month of the period, the target hours (Sollstunden: the month's hours of
-- the year's target-hours table, SOLLSTUNDEN), the booked hours (Iststunden: the time records' MENGE without allowance
-- articles) and their difference.
WITH MONATE (ERSTER) AS (
    SELECT DATEADD(day, 1 - DAY(@dateVon), CAST(@dateVon AS DATE))
    UNION ALL
    SELECT DATEADD(month, 1, ERSTER) FROM MONATE WHERE DATEADD(month, 1, ERSTER) <= CAST(@dateBis AS DATE)
), WERTE AS (
    SELECT ADR.ID AS ID_ADR, YEAR(MONATE.ERSTER) AS JAHR, MONTH(MONATE.ERSTER) AS MONAT,
           ISNULL((SELECT SUM(CAST(S.STUNDEN AS DECIMAL(18, 2))) FROM SOLLSTUNDEN S INNER JOIN SOLLSTUNDEN_KOPF K ON K.ID = S.ID_SOLLSTUNDEN_KOPF
                   WHERE CAST(K.JAHR AS INT) = YEAR(MONATE.ERSTER) AND CAST(S.MONAT AS INT) = MONTH(MONATE.ERSTER)), 0) AS SOLL,
           ISNULL((SELECT SUM(Z.MENGE) FROM ZEIT_ERFASSUNG Z WHERE Z.ID_ADR_ARB = ADR.ID AND Z.ID_WARENKATALOG IS NULL
                   AND Z.DATUM_BUCHUNG >= MONATE.ERSTER AND Z.DATUM_BUCHUNG < DATEADD(month, 1, MONATE.ERSTER)), 0) AS IST
    FROM MONATE
    INNER JOIN ADR ON ',' + REPLACE(@ID_ADR, ' ', '') + ',' LIKE '%,' + CAST(ADR.ID AS NVARCHAR(20)) + ',%'
)
SELECT 'Gleitzeit' AS Gleitzeit, CAST(JAHR AS NVARCHAR(4)) AS Jahr, CAST(MONAT AS NVARCHAR(2)) AS Monat, SOLL AS Sollstunden,
       IST AS Iststunden, IST - SOLL AS Differenz, ID_ADR * 1000000 + JAHR * 100 + MONAT AS ID_UNQ, ID_ADR
FROM WERTE
ORDER BY ID_ADR, JAHR, MONAT
