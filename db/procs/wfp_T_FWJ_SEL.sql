-- wfp_T_FWJ_SEL: the forestry years of the master table form (F_A_T_FWJ).
SELECT * FROM T_FWJ ORDER BY LDNR, DATE_FROM
