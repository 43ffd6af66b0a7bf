-- wfp_T_KONTO_DEL @ID: deletes one row of T_KONTO (F_A_T_KONTO's Löschen through C_Delete.T_KONTO).
DELETE FROM T_KONTO WHERE ID = @ID;
