-- cust_wfp_UebersichtMitarbeiter @dateVon, @dateBis, @idACL: the customer's employee overview (the main window's node
-- MITARBEIT_UBERSICHT, report R_LohnMitarbeiterAll): each employee with time records of the organisation in the
-- period and the hours booked (MENGE); no customer rule for allowances (ZULAGEN stays empty).
SELECT ADR.ID, ADR.NAME, SUM(ISNULL(Z.MENGE, 0)) AS STUNDEN, NULL AS ZULAGEN
FROM ZEIT_ERFASSUNG Z
INNER JOIN ADR ON ADR.ID = Z.ID_ADR_ARB
WHERE Z.DATUM_BUCHUNG >= @dateVon AND Z.DATUM_BUCHUNG < DATEADD(day, 1, @dateBis) AND (Z.ID_ACL IS NULL OR Z.ID_ACL = @idACL)
GROUP BY ADR.ID, ADR.NAME
ORDER BY ADR.NAME
