-- wfp_WEB_ADR_GRID_SEL: the addresses of a web grid (the settings' default name for the option SQLspWEB_ADR_GRID_SEL, which no
-- caller in the program runs): ID, number, short name, company and first name.
SELECT ID, NUMMER, KURZ, FIRMA, VORNAME FROM ADR ORDER BY NUMMER;
