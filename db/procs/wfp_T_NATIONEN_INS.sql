-- wfp_T_NATIONEN_INS @pId, @pKurzInternational, @pKurzNational, @pLang, @pLdNr, @pStandart, @pInland, @pEU:
-- a new country (F_A_T_NATIONEN).
INSERT INTO T_NATIONEN (ID, KURZ_INTER, KURZ_NATIO, LANG, LDNR, STANDART, INNLAND, EU)
VALUES (@pId, @pKurzInternational, @pKurzNational, @pLang, @pLdNr, @pStandart, @pInland, @pEU);
