-- wfp_WPV_PLAN_T_GEMARKUNG_DEL @ID_GEM, @ID_PLAN, @ID_USERS: takes the district @ID_GEM off the planned measure @ID_PLAN
-- (017 F_Waldpflegevertrag's districts of a plan).
DELETE FROM WPV_PLAN_T_GEMARKUNG WHERE ID_WPV_PLAN = @ID_PLAN AND ID_T_GEMARKUNG = @ID_GEM;
