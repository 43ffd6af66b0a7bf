-- wfp_T_KAT_ADRESS_SEL @ID_ADR: every address category with all its columns, its tax kind's, business kind's and rail
-- category's names, whether it has a rail category, and the address's assignment (ADR_KATID: its ADR_KAT row, NULL when
-- not assigned, or with no address) and the logistics address kinds it stands for (JALVEVIA_ADR_KAT_IDS, a comma list of
-- TSP_T_KAT_ADRESS_JALVEVIA_ADRESS's kinds), in the categories' order (017 F_ADR_Anderung's and F_Adr_Suchen's category lists,
-- F_A_T_KAT_ADRESS, CommDataRepository.AdrKatForm_Datasource, 027 C_SqlDataSource.GetAdrKatFilter, 028 ucHtmlPreview).
SELECT T.*, S.KURZ AS STEUERARTKURZ, S.LANG AS STEUERARTLONG, H.KURZ AS T_HABART_KURZ, H.LANG AS T_HABART_LANG,
       B.KURZ AS T_BAHN_KAT_KURZ, B.LANG AS T_BAHN_KAT_LANG, CASE WHEN T.ID_T_BAHN_KAT IS NULL THEN 0 ELSE 1 END AS IST_BAHN,
       K.ID AS ADR_KATID,
       STUFF((SELECT ',' + CAST(J.ID_T_JALVEVIA_ADRESS_TYP AS NVARCHAR(10)) FROM TSP_T_KAT_ADRESS_JALVEVIA_ADRESS J WHERE J.ID_T_KAT_ADRESS = T.ID FOR XML PATH('')), 1, 1, '') AS JALVEVIA_ADR_KAT_IDS
FROM T_KAT_ADRESS T
LEFT JOIN T_STEUERART S ON S.ID = T.ID_T_STEUERART
LEFT JOIN T_HABART H ON H.ID = T.ID_T_HABART
LEFT JOIN T_BAHN_KAT B ON B.ID = T.ID_T_BAHN_KAT
LEFT JOIN ADR_KAT K ON K.ID_T_KAT_ADRESS = T.ID AND K.ID_ADR = @ID_ADR
ORDER BY T.LDNR, T.ID
