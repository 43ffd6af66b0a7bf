-- midetor_T_KAT_JOURNAL_SEL: the journal categories of the master table form (F_A_T_KAT_JOURNAL).
SELECT * FROM T_KAT_JOURNAL ORDER BY LDNR, KURZ
