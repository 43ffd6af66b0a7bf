-- wfp_VERTRAG_WAREN_INS @pIdVertragKopf: a new, empty goods line of the contract, which the contract's copy fills with an
-- UPDATE (c_vertrag.Copy); returns its ID.
INSERT INTO VERTRAG_WAREN (ID_VERTRAG_KOPF) VALUES (@pIdVertragKopf);
SELECT SCOPE_IDENTITY() AS ID;
