-- wfp_T_ABSCHLAG_DEL @ID: deletes one row of T_ABSCHLAG (F_A_T_ABSCHLAG's Löschen through C_Delete.T_ABSCHLAG).
DELETE FROM T_ABSCHLAG WHERE ID = @ID;
