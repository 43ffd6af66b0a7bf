-- midetor_T_ACL_INS @ID, @ACL, @LANG: a new access group (the form writes its other fields after) (F_A_T_ACL).
INSERT INTO ACL (ID, ACL, LANG)
VALUES (@ID, @ACL, @LANG);
