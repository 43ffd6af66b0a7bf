-- midetor_VERTRAG_PREIS_INS @pIdVertragKopf: a new, empty price line of the contract, which the price panel's save
-- (ucVertragPreis_edit) fills with an UPDATE; returns its ID; midetor_ is this procedure's other name (wfp_VERTRAG_PREIS_INS).
INSERT INTO VERTRAG_PREIS (ID_VERTRAG) VALUES (@pIdVertragKopf);
SELECT SCOPE_IDENTITY() AS ID;
