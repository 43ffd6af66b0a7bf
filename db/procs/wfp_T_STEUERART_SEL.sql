-- wfp_T_STEUERART_SEL: the tax kinds in their order (F_A_T_STEUERART's list).
SELECT * FROM T_STEUERART ORDER BY LDNR, KURZ
