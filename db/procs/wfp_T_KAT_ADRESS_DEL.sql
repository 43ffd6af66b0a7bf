-- wfp_T_KAT_ADRESS_DEL @ID: deletes one row of T_KAT_ADRESS (F_A_T_KAT_ADRESS's Löschen through C_Delete.T_KAT_ADRESS).
DELETE FROM T_KAT_ADRESS WHERE ID = @ID;
