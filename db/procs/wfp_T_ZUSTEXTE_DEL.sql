-- wfp_T_ZUSTEXTE_DEL @ID: deletes one row of T_ZUSTEXTE (F_A_T_ZUSTEXTE's Löschen through C_Delete.T_ZUSTEXTE).
DELETE FROM T_ZUSTEXTE WHERE ID = @ID;
