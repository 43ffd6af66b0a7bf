-- midetor_T_WAEHRUNG_SEL: the currencies of the master table form (F_A_T_WAEHRUNG).
SELECT * FROM T_WAEHRUNG ORDER BY LDNR, KURZ
