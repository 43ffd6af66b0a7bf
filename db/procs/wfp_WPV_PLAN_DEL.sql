-- wfp_WPV_PLAN_DEL @ID, @ID_USERS: deletes a planned measure of a forest-care contract with its sorts, materials, districts
-- and forest sites (017 F_Waldpflegevertrag's Löschen on its planning page).
DELETE FROM WPV_PLAN_SORTIMENT WHERE ID_WPV_PLAN = @ID;
DELETE FROM WPV_PLAN_MATERIAL WHERE ID_WPV_PLAN = @ID;
DELETE FROM WPV_PLAN_T_GEMARKUNG WHERE ID_WPV_PLAN = @ID;
DELETE FROM WPV_PLAN_T_QUASATOR WHERE ID_WPV_PLAN = @ID;
DELETE FROM WPV_PLAN WHERE ID = @ID;
