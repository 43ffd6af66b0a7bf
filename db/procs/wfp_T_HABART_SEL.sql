-- wfp_T_HABART_SEL: the felling kinds of the master table form (F_A_T_HABART).
SELECT * FROM T_HABART ORDER BY LDNR, KURZ
