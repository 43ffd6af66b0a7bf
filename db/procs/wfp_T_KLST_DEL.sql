-- wfp_T_KLST_DEL @ID: deletes one row of T_KLST (F_A_T_KLST's Löschen through C_Delete.T_KLST).
DELETE FROM T_KLST WHERE ID = @ID;
