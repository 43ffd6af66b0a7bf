-- wfp_REP_WPV_NACHWEIS_SEL: the proven measures of the forest-care contracts for the contract report (026 R_WPV01, detail
-- of wfp_REP_WPV_KOPF_SEL by ID_WPV_KOPF; the report passes no parameter, the relation picks the contract's rows):
-- invoice date and number, performance date, measure, remark, income and expenses.
SELECT WPV_NACHWEIS.ID, WPV_NACHWEIS.ID_WPV_KOPF, WPV_NACHWEIS.DATUM_RECH, WPV_NACHWEIS.NUMMER_RECH, WPV_NACHWEIS.DATUM_LEIST,
       T_MASSNAHME.LANG AS T_MASSNAHME_LANG, WPV_NACHWEIS.BEMERKUNG, WPV_NACHWEIS.EINNAHMEN, WPV_NACHWEIS.AUSGABEN
FROM WPV_NACHWEIS
LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_NACHWEIS.ID_T_MASSNAHME
ORDER BY WPV_NACHWEIS.DATUM_RECH, WPV_NACHWEIS.ID
