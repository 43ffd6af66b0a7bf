-- midetor_T_TEXTBAUSTEIN_SEL: the text modules of the master table form (F_A_T_TEXTBAUSTEIN).
SELECT * FROM T_TEXTBAUSTEIN ORDER BY RANG, KURZ
