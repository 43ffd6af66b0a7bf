-- wfp_WPV_PLAN_INS @ID_WPV, @ID_T_MASSNAHME, @ID_T_ME, @MENGE_PLAN, @ID_USERS: a new planned measure of the forest-care
-- contract @ID_WPV (017 F_Waldpflegevertrag's save on its planning page, which then writes its other fields); returns its ID.
INSERT INTO WPV_PLAN (ID_WPV_KOPF, ID_T_MASSNAHME, ID_T_ME, MENGE_PLAN) VALUES (@ID_WPV, @ID_T_MASSNAHME, @ID_T_ME, @MENGE_PLAN);
SELECT SCOPE_IDENTITY() AS ID;
