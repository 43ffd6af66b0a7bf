-- midetor_VERTRAG_MENGEN_INS @pIdVertragKopf: a new, empty quantity line of the contract; returns its ID
-- (ucVertragMengen_edit fills it in with an UPDATE).
INSERT INTO VERTRAG_MENGEN (ID_VERTRAG) VALUES (@pIdVertragKopf);
SELECT SCOPE_IDENTITY() AS ID;
