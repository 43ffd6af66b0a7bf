-- midetor_T_RELTABLE_INS @pId, @pIdT_ReltableTyp, @pKurz, @pLang, @pIdAcl, @pIstStammDatenExport, @pLdNr, @pStandart,
-- @pUnzulassig: a new relation table (F_A_T_RELTABLE; the form writes its description after).
INSERT INTO T_RELTABLE (ID, ID_T_RELTABLE_TYP, KURZ, LANG, ID_ACL, IST_STAMMDATEN_EXPORT, LDNR, STANDART, UNZULASSIG)
VALUES (@pId, @pIdT_ReltableTyp, @pKurz, @pLang, @pIdAcl, @pIstStammDatenExport, @pLdNr, @pStandart, @pUnzulassig);
