-- wfp_T_ABSCHLAG_TYP_SEL: the deduction types of the master table form (F_A_T_ABSCHLAG_TYP).
SELECT * FROM T_ABSCHLAG_TYP ORDER BY LDNR, KURZ
