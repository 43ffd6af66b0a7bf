-- midetor_T_MWST_INS @ID, @KURZ, @LANG, @PROZENT: a new VAT rate (the form writes its other fields after) (F_A_T_MWST).
INSERT INTO T_MWST (ID, KURZ, LANG, PROZENT)
VALUES (@ID, @KURZ, @LANG, @PROZENT);
