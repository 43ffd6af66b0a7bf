-- wfp_T_KALAMITAET_SEL: the calamities of the master table form (F_A_T_KALAMITAET).
SELECT * FROM T_KALAMITAET ORDER BY LDNR, KURZ
