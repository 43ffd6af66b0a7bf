-- wfp_T_ZUSTEXTE_INS @ID, @KURZ, @ID_USERS: a new additional text of the user (F_A_T_ZUSTEXTE, F_ZusTexte; the forms
-- write its text and other fields after).
INSERT INTO T_ZUSTEXTE (ID, KURZ, ID_USERS) VALUES (@ID, @KURZ, @ID_USERS);
