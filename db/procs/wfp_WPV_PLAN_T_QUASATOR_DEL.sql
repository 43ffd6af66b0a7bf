-- wfp_WPV_PLAN_T_QUASATOR_DEL @ID_WO, @ID_PLAN, @ID_USERS: takes the forest site @ID_WO off the planned measure @ID_PLAN
-- (017 F_Waldpflegevertrag's forest sites of a plan).
DELETE FROM WPV_PLAN_T_QUASATOR WHERE ID_WPV_PLAN = @ID_PLAN AND ID_T_QUASATOR = @ID_WO;
