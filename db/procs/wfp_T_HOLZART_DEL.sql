-- wfp_T_HOLZART_DEL @ID: deletes one row of T_HOLZART (F_A_T_HOLZART's Löschen through C_Delete.T_HOLZART).
DELETE FROM T_HOLZART WHERE ID = @ID;
