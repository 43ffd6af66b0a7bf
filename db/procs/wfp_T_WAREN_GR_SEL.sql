-- wfp_T_WAREN_GR_SEL: the goods groups of the master table form (F_A_T_WAREN_GR) with their unit's code and name.
SELECT T_WAREN_GR.*, T_ME.KURZ AS T_ME_KURZ, T_ME.LANG AS T_ME_LANG
FROM T_WAREN_GR
LEFT JOIN T_ME ON T_ME.ID = T_WAREN_GR.ID_T_ME
ORDER BY T_WAREN_GR.LDNR, T_WAREN_GR.NUMMER
