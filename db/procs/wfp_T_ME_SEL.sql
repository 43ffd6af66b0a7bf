-- wfp_T_ME_SEL: the units of measure of the master table form (F_A_T_ME).
SELECT * FROM T_ME ORDER BY LDNR, KURZ
