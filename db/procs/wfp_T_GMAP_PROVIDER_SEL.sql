-- wfp_T_GMAP_PROVIDER_SEL: the map providers of the global settings' map tab (F_Einstellungen.RefreshGMap), the allowed
-- ones in their order; the grid shows LANG, AUSWAHL (offered to the users) and LDNR.
SELECT ID, KURZ, LANG, ISNULL(AUSWAHL, 0) AS AUSWAHL, LDNR
FROM T_GMAP_PROVIDER
WHERE ISNULL(UNZULASSIG, 0) = 0
ORDER BY LDNR, LANG
