-- wfp_T_KAT_ADRESS_SEL @ID_ADR: every address category with all its columns and the address's assignment (ADR_KATID:
-- its ADR_KAT row, NULL when not assigned, or with no address), in the categories' order (017 F_ADR_Anderung's and
-- F_Adr_Suchen's category lists, F_A_T_KAT_ADRESS, 027 C_SqlDataSource.GetAdrKatFilter, 028 ucHtmlPreview).
SELECT T.*, K.ID AS ADR_KATID
FROM T_KAT_ADRESS T
LEFT JOIN ADR_KAT K ON K.ID_T_KAT_ADRESS = T.ID AND K.ID_ADR = @ID_ADR
ORDER BY T.LDNR, T.ID
