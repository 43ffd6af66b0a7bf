-- midetor_VERTRAG_PLAN_MENGE_INS: a new, empty plan quantity row, which ucVertragLiefer_edit's save then fills; returns its ID;
-- midetor_ is this procedure's other name (wfp_VERTRAG_PLAN_MENGE_INS).
INSERT INTO VERTRAG_PLAN_MENGE (ID_VERTRAG_PLAN) VALUES (NULL);
SELECT SCOPE_IDENTITY() AS ID;
