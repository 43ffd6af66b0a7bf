-- wfp_T_ZAHLART_SEL: the payment kinds of the master table form (F_A_T_ZAHLART).
SELECT * FROM T_ZAHLART ORDER BY LDNR, KURZ
