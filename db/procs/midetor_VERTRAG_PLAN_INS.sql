-- midetor_VERTRAG_PLAN_INS @ID_MENGEN: a new plan of the contract quantity line (ucVertragLiefer_edit's save); returns its ID;
-- midetor_ is this procedure's other name (wfp_VERTRAG_PLAN_INS).
INSERT INTO VERTRAG_PLAN (ID_VERTRAG_MENGEN) VALUES (@ID_MENGEN);
SELECT SCOPE_IDENTITY() AS ID;
