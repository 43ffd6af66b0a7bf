-- wfp_T_MWST_DEL @ID: deletes one row of T_MWST (F_A_T_MWST's Löschen through C_Delete.T_MWST).
DELETE FROM T_MWST WHERE ID = @ID;
