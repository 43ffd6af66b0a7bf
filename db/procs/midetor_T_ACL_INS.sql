-- midetor_T_ACL_INS @ID, @ACL, @LANG: a new access group with an empty short name, which the form writes after with its
-- other fields (F_A_T_ACL).
INSERT INTO ACL (ID, KURZ, ACL, LANG)
VALUES (@ID, N'', @ACL, @LANG);
