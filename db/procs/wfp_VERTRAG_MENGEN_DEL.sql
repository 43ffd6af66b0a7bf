-- wfp_VERTRAG_MENGEN_DEL @pIdVertragMengen: deletes a quantity line of a contract with its delivery plans and their
-- quantities (c_vertrag.deleteMengen, the quantity panel's Löschen, inside its transaction).
DELETE FROM VERTRAG_PLAN_MENGE WHERE ID_VERTRAG_PLAN IN (SELECT ID FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN = @pIdVertragMengen);
DELETE FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN = @pIdVertragMengen;
DELETE FROM VERTRAG_MENGEN WHERE ID = @pIdVertragMengen;
