-- wfp_T_ME_INS @ID, @KURZ, @LANG: a new unit of measure (the form writes its other fields after) (F_A_T_ME).
INSERT INTO T_ME (ID, KURZ, LANG)
VALUES (@ID, @KURZ, @LANG);
