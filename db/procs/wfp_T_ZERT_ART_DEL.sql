-- wfp_T_ZERT_ART_DEL @ID: deletes one row of T_ZERT_ART (F_A_T_ZERT_ART's Löschen through C_Delete.T_ZERT_ART).
DELETE FROM T_ZERT_ART WHERE ID = @ID;
