-- wfp_T_HOLZART_INS @ID, @KURZ, @LANG: a new tree species under the number the form proposes (F_A_T_HOLZART writes its
-- other columns after).
INSERT INTO T_HOLZART (ID, KURZ, LANG) VALUES (@ID, @KURZ, @LANG)
