-- wfp_T_NATIONEN_DEL @pId: deletes one row of T_NATIONEN (F_A_T_NATIONEN's Löschen through C_Delete.T_NATIONEN).
DELETE FROM T_NATIONEN WHERE ID = @pId;
