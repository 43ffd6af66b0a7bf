-- midetor_T_MASSNAHME_INS @ID, @KURZ, @LANG: a new measure (F_A_T_MASSNAHME; the form writes its other fields after).
INSERT INTO T_MASSNAHME (ID, KURZ, LANG) VALUES (@ID, @KURZ, @LANG);
