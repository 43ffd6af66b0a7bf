-- midetor_T_MONAT_SEL: the months in their order (F_A_T_MONAT's list).
SELECT * FROM T_MONAT ORDER BY LDNR, NUMMER
