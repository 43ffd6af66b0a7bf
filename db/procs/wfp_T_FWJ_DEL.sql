-- wfp_T_FWJ_DEL @ID: deletes one row of T_FWJ (F_A_T_FWJ's Löschen through C_Delete.T_FWJ).
DELETE FROM T_FWJ WHERE ID = @ID;
