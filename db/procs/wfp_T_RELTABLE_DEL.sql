-- wfp_T_RELTABLE_DEL @ID: deletes one row of T_RELTABLE (F_A_T_RELTABLE's Löschen through C_Delete.T_RELTABLE).
DELETE FROM T_RELTABLE WHERE ID = @ID;
