-- wfp_T_NATIONEN_SEL: the countries of the master table form (F_A_T_NATIONEN).
SELECT * FROM T_NATIONEN ORDER BY LDNR, LANG
