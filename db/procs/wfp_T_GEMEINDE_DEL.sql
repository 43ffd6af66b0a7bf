-- wfp_T_GEMEINDE_DEL @pId: deletes one row of T_GEMEINDE (F_A_T_GEMEINDE's Löschen through C_Delete.T_GEMEINDE).
DELETE FROM T_GEMEINDE WHERE ID = @pId;
