-- wfp_T_ZAHLART_DEL @ID: deletes one row of T_ZAHLART (F_A_T_ZAHLART's Löschen through C_Delete.T_ZAHLART).
DELETE FROM T_ZAHLART WHERE ID = @ID;
