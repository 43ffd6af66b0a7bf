-- wfp_VERTRAG_ZERT_INS @pIdVertragKopf, @pIdAdrZert, @pProzent: a certificate of the contract's partner with its share
-- (c_vertrag.Copy); returns its ID.
INSERT INTO VERTRAG_ZERT (ID_VERTRAG_KOPF, ID_ADR_ZERT, PROZENT) VALUES (@pIdVertragKopf, @pIdAdrZert, @pProzent);
SELECT SCOPE_IDENTITY() AS ID;
