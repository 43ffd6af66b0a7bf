-- midetor_T_ZERT_ART_SEL: the certification kinds of the master table form (F_A_T_ZERT_ART).
SELECT * FROM T_ZERT_ART ORDER BY LDNR, KURZ
