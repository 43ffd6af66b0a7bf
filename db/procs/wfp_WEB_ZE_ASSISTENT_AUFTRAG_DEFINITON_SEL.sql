-- wfp_WEB_ZE_ASSISTENT_AUFTRAG_DEFINITON_SEL: the open work orders a time-recording assistant offers (the settings' default name for
-- the option SQLspWEB_ZE_ASSISTENT_AUFTRAG_DEFINITON_SEL, which no caller in the program runs): ID, number and name.
SELECT ID, NUMMER, NAME FROM AUFTRAG_KOPF WHERE DATUM_ABSCHLIESEN IS NULL ORDER BY NUMMER;
