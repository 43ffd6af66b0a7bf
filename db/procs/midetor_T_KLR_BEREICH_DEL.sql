-- midetor_T_KLR_BEREICH_DEL @ID: deletes one row of T_KLR_BEREICH (F_A_T_KLR_BEREICH's Löschen through C_Delete.T_KLR_BEREICH).
DELETE FROM T_KLR_BEREICH WHERE ID = @ID;
