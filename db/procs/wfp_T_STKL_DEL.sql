-- wfp_T_STKL_DEL @ID: deletes one row of T_STKL (F_A_T_STKL's Löschen through C_Delete.T_STKL).
DELETE FROM T_STKL WHERE ID = @ID;
