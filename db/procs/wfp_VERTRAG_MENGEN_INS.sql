-- wfp_VERTRAG_MENGEN_INS @pIdVertragKopf: a new, empty quantity line of the contract (the contract's copy and serial
-- change fill it in with an UPDATE); returns its ID; wfp_ is this procedure's other name (midetor_VERTRAG_MENGEN_INS).
INSERT INTO VERTRAG_MENGEN (ID_VERTRAG) VALUES (@pIdVertragKopf);
SELECT SCOPE_IDENTITY() AS ID;
