-- wfp_T_GKL_DEL @ID: deletes one row of T_GKL (F_A_T_GKL's Löschen through C_Delete.T_GKL).
DELETE FROM T_GKL WHERE ID = @ID;
