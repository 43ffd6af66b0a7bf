-- midetor_T_WAREN_GR_INS @ID, @NUMMER: a new goods group under the number the form proposes (F_A_T_WAREN_GR writes its
-- other columns after).
INSERT INTO T_WAREN_GR (ID, NUMMER) VALUES (@ID, @NUMMER)
