-- wfp_REP_WPV_T_GEMARKUNG_SEL: the cadastral plots of the forest-care contracts' planned measures for the contract report
-- (026 R_WPV01, detail of wfp_REP_WPV_KOPF_SEL by WPV_KOPF_ID; the report passes no parameter): each plot once a
-- contract, with district, plot number, municipality, place and area.
SELECT DISTINCT WPV_PLAN.ID_WPV_KOPF AS WPV_KOPF_ID, T_GEMARKUNG.ID, T_GEMARKUNG.GEMARKUNG, T_GEMARKUNG.FLURSTUECK,
       T_GEMARKUNG.GEMEINDE, T_GEMARKUNG.ORTSNAME, T_GEMARKUNG.HEKTAR
FROM WPV_PLAN_T_GEMARKUNG
INNER JOIN WPV_PLAN ON WPV_PLAN.ID = WPV_PLAN_T_GEMARKUNG.ID_WPV_PLAN
INNER JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = WPV_PLAN_T_GEMARKUNG.ID_T_GEMARKUNG
