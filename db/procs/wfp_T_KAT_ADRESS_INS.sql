-- wfp_T_KAT_ADRESS_INS @ID, @KURZ, @TYP, @ID_USERS, @ID_T_STEUERART: a new address category under the number the form
-- proposes (F_A_T_KAT_ADRESS and CommDataRepository write its other columns after).
INSERT INTO T_KAT_ADRESS (ID, KURZ, TYP, ID_USERS, ID_T_STEUERART) VALUES (@ID, @KURZ, @TYP, @ID_USERS, @ID_T_STEUERART)
