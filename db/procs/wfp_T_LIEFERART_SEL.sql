-- wfp_T_LIEFERART_SEL: the delivery and contract kinds of the master table form (F_A_T_LIEFERART).
SELECT * FROM T_LIEFERART ORDER BY LDNR, KURZ
