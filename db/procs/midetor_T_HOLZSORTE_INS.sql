-- midetor_T_HOLZSORTE_INS @ID, @KURZ, @LANG:
-- a new timber grade (the form writes its other fields after) (F_A_T_HOLZSORTE).
INSERT INTO T_HOLZSORTE (ID, KURZ, LANG)
VALUES (@ID, @KURZ, @LANG);
