-- wfp_T_ME_DEL @ID: deletes one row of T_ME (F_A_T_ME's Löschen through C_Delete.T_ME).
DELETE FROM T_ME WHERE ID = @ID;
