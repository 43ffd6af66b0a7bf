-- midetor_T_GEMEINDE_INS @pId, @pNummer, @pKurz, @pLang, @pIdT_Nationen, @pIdT_BundesLand, @pLdNr, @pStandart, @pUnzulassig:
-- a new municipality (F_A_T_GEMEINDE).
INSERT INTO T_GEMEINDE (ID, NUMMER, KURZ, LANG, ID_T_NATIONEN, ID_T_BUNDESLAND, LDNR, STANDART, UNZULASSIG)
VALUES (@pId, @pNummer, @pKurz, @pLang, @pIdT_Nationen, @pIdT_BundesLand, @pLdNr, @pStandart, @pUnzulassig);
