-- midetor_ZEIT_KOMM_GEHEN_SEL @ID_ADR, @DATUM_BUCHUNG: a worker's clock-in/out records of a booking day, in order, with
-- the hours between coming and going (SUMME).
SELECT ID, ID_ADR_ARB, DATUM_BUCHUNG, KOMMEN, GEHEN, ROUND(DATEDIFF(minute, KOMMEN, GEHEN) / 60.0, 2) AS SUMME
FROM ZEIT_KOMM_GEHEN
WHERE ID_ADR_ARB = @ID_ADR AND CONVERT(date, DATUM_BUCHUNG) = CONVERT(date, @DATUM_BUCHUNG)
ORDER BY KOMMEN
