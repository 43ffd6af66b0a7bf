-- wfp_VERTRAG_PLAN_INS @ID_MENGEN: a new plan of the contract quantity line (F_BRIRIVO_TA_Plan.Save_LieferPlan); returns its ID.
INSERT INTO VERTRAG_PLAN (ID_VERTRAG_MENGEN) VALUES (@ID_MENGEN);
SELECT SCOPE_IDENTITY() AS ID;
