-- wfp_T_MONAT_DEL @ID: deletes one row of T_MONAT (F_A_T_MONAT's Löschen through C_Delete.T_MONAT).
DELETE FROM T_MONAT WHERE ID = @ID;
