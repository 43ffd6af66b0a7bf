-- wfp_WPV_NACHWEIS_T_QUASATOR_DEL @ID_WO, @ID_NACHWEIS, @ID_USERS: takes the forest site @ID_WO off the proof of work
-- @ID_NACHWEIS (017 F_Waldpflegevertrag's forest sites of a proof).
DELETE FROM WPV_NACHWEIS_T_QUASATOR WHERE ID_WPV_NACHWEIS = @ID_NACHWEIS AND ID_T_QUASATOR = @ID_WO;
