-- wfp_VERTRAG_PREIS_INS @pIdVertragKopf: a new, empty price line of the contract, which its caller fills with an UPDATE
-- (the contract's copy and serial change, the price panel's lines taken from another contract); returns its ID;
-- wfp_ is this procedure's other name (midetor_VERTRAG_PREIS_INS).
INSERT INTO VERTRAG_PREIS (ID_VERTRAG) VALUES (@pIdVertragKopf);
SELECT SCOPE_IDENTITY() AS ID;
