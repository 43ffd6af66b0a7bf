-- midetor_T_BEITRAGTYP_SEL: the contribution types of the master table form (F_A_T_BEITRAGTYP).
SELECT * FROM T_BEITRAGTYP ORDER BY LDNR, NUMMER
