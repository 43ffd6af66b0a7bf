-- wfp_T_HABART_DEL @ID: deletes one row of T_HABART (F_A_T_HABART's Löschen through C_Delete.T_HABART).
DELETE FROM T_HABART WHERE ID = @ID;
