-- wfp_T_WAREN_GR_DEL @ID: deletes one row of T_WAREN_GR (F_A_T_WAREN_GR's Löschen through C_Delete.T_WAREN_GR).
DELETE FROM T_WAREN_GR WHERE ID = @ID;
