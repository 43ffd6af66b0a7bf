-- midetor_T_NETTOTAGE_SEL: the payment terms of the master table form (F_A_T_NETTOTAGE).
SELECT * FROM T_NETTOTAGE ORDER BY LDNR, NUMMER
