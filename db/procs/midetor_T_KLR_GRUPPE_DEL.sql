-- midetor_T_KLR_GRUPPE_DEL @ID: deletes one row of T_KLR_GRUPPE (F_A_T_KLR_GRUPPE's Löschen through C_Delete.T_KLR_GRUPPE).
DELETE FROM T_KLR_GRUPPE WHERE ID = @ID;
