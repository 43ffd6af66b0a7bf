-- wfp_T_EIGENTUMSART_SEL: the kinds of ownership of the master table form (F_A_T_EIGENTUMSART).
SELECT * FROM T_EIGENTUMSART ORDER BY LDNR, KURZ
