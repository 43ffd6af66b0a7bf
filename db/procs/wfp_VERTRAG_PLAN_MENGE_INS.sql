-- wfp_VERTRAG_PLAN_MENGE_INS: a new, empty plan quantity row, which F_BRIRIVO_TA_Plan.Save_LieferPlan then fills; returns its ID.
INSERT INTO VERTRAG_PLAN_MENGE (ID_VERTRAG_PLAN) VALUES (NULL);
SELECT SCOPE_IDENTITY() AS ID;
