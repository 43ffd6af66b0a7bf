-- wfp_T_RINDENKENNZ_SEL: the bark codes of the master table form (F_A_T_RINDENKENNZ).
SELECT * FROM T_RINDENKENNZ ORDER BY LDNR, KURZ
