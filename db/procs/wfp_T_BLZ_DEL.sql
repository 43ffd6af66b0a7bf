-- wfp_T_BLZ_DEL @ID: deletes one row of T_BLZ (F_A_T_BLZ's Löschen through C_Delete.T_BLZ).
DELETE FROM T_BLZ WHERE ID = @ID;
