-- midetor_T_MASSNAHME_SEL: the measures of the master table form (F_A_T_MASSNAHME).
SELECT * FROM T_MASSNAHME ORDER BY LDNR, KURZ
