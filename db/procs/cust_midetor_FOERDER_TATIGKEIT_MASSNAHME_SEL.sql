-- cust_midetor_FOERDER_TATIGKEIT_MASSNAHME_SEL @pIdFORDER_KOPF, @pIdFORDER_LEISTUNGSKALKULATION, @pIdFORDER_TATIGKEITSNACHWEIS, @pID_USERS:
-- the measures a proof of work of the funding form may take (ID, then the shown LANG). No customer rules here: all measures.
SELECT ID, LANG FROM T_FOERDER_MASSNAHME ORDER BY LANG;
