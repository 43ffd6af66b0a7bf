-- midetor_T_ZUSTEXTE_SEL: the additional texts of the master table form (F_A_T_ZUSTEXTE) with their organisation's code
-- and name.
SELECT T_ZUSTEXTE.*, ACL.KURZ AS ACL_KURZ, ACL.LANG AS ACL_LANG
FROM T_ZUSTEXTE
LEFT JOIN ACL ON ACL.ID = T_ZUSTEXTE.ID_ACL
ORDER BY T_ZUSTEXTE.LDNR, T_ZUSTEXTE.KURZ
