-- wfp_AUFTRAG_WEB_GRID_SEL: the work orders of a web grid (the settings' default name for the option SQLspAUFTRAG_WEB_GRID_SEL,
-- which no caller in the program runs): ID, number, name, description and the date closed.
SELECT ID, NUMMER, NAME, BESCHREIBUNG, DATUM_ABSCHLIESEN FROM AUFTRAG_KOPF ORDER BY NUMMER;
