-- wfp_T_GR_ADRESS_SEL @ID_ADR: every address group (ID, LANG, TYP, UNZULASSIG) with the address's assignment
-- (ADR_GRID: its ADR_GR row, NULL when not assigned, or with no address), in the groups' order (017 F_ADR_Anderung's
-- group list).
SELECT T.ID, ISNULL(T.LANG, T.KURZ) AS LANG, ISNULL(T.TYP, N'') AS TYP, ISNULL(T.UNZULASSIG, 0) AS UNZULASSIG, G.ID AS ADR_GRID
FROM T_GR_ADRESS T
LEFT JOIN ADR_GR G ON G.ID_T_GR_ADRESS = T.ID AND G.ID_ADR = @ID_ADR
ORDER BY T.LDNR, T.ID
