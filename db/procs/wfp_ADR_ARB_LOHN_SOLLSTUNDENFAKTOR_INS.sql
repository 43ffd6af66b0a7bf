-- wfp_ADR_ARB_LOHN_SOLLSTUNDENFAKTOR_INS @pIdAdr, @pIdUsers, @pDatumVon, @pDatumBis, @pFaktor, @pBemerkung: a new row
-- of ADR_ARB_LOHN_SOLLSTUNDENFAKTOR; returns its ID (the wage tab's detail dialog F_Adr_Arb_Lohn_Daten).
INSERT INTO ADR_ARB_LOHN_SOLLSTUNDENFAKTOR (ID_ADR, ID_USERS, DATUM_VON, DATUM_BIS, FAKTOR, BEMERKUNG, DATUM) VALUES (@pIdAdr, @pIdUsers, @pDatumVon, @pDatumBis, @pFaktor, @pBemerkung, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
