-- wfp_T_WAEHRUNG_DEL @ID: deletes one row of T_WAEHRUNG (F_A_T_WAEHRUNG's Löschen through C_Delete.T_WAEHRUNG).
DELETE FROM T_WAEHRUNG WHERE ID = @ID;
