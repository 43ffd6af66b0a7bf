-- wfp_T_QUASATOR_INS @pID, @pID_ACL, @pID_ADR_WB, @pWO1 … @pWO6, @pID_USERS: a forest site that the NG-mobile import meets and the
-- program does not hold yet, under the id the import has chosen (C_Imp_NG_mobile).
INSERT INTO T_QUASATOR (ID, ID_ACL, ID_ADR_WB, WO1, WO2, WO3, WO4, WO5, WO6, ID_USERS, DATUM)
VALUES (@pID, @pID_ACL, @pID_ADR_WB, @pWO1, @pWO2, @pWO3, @pWO4, @pWO5, @pWO6, @pID_USERS, GETDATE());
