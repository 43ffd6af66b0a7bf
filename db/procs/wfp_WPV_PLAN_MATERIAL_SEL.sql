-- wfp_WPV_PLAN_MATERIAL_SEL @ID_PLAN: the material of a planned measure (017 F_WPV_Material and the contract's material
-- list): each line's article (its catalogue number, name and text, its goods group's unit), quantity, prices, and its
-- costs (purchase price x quantity), sales (sales price x quantity) and their margin, as the dialog reckons them.
SELECT M.ID, M.ID_WPV_PLAN, M.LDNR, M.ID_WARENKATALOG, W.NUMMER AS WARENKATALOG_NUMMER, W.LANG AS WARENKATALOG_LANG,
       W.BEZEICHNUNG AS WAREN_BEZEICHNUNG, M.MENGE, ME.KURZ AS T_ME_KURZ, M.EK_PREIS, M.VK_PREIS, M.BEMERKUNG,
       ISNULL(M.EK_PREIS, 0) * ISNULL(M.MENGE, 0) AS EK_KOSTEN, ISNULL(M.VK_PREIS, 0) * ISNULL(M.MENGE, 0) AS VK_ERLOS,
       (ISNULL(M.VK_PREIS, 0) - ISNULL(M.EK_PREIS, 0)) * ISNULL(M.MENGE, 0) AS ERLOS
FROM WPV_PLAN_MATERIAL M
LEFT JOIN WARENKATALOG W ON W.ID = M.ID_WARENKATALOG
LEFT JOIN T_WAREN_GR WG ON WG.ID = W.ID_T_WAREN_GR
LEFT JOIN T_ME ME ON ME.ID = WG.ID_T_ME
WHERE M.ID_WPV_PLAN = @ID_PLAN ORDER BY M.LDNR;
