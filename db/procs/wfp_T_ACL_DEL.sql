-- wfp_T_ACL_DEL @ID: deletes one row of ACL (F_A_T_ACL's Löschen through C_Delete.T_ACL).
DELETE FROM ACL WHERE ID = @ID;
