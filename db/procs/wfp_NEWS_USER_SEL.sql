-- wfp_NEWS_USER_SEL @pID_USERS, @pACTION: the news of the user @pID_USERS in the desktop program (F_News; C_News at the
-- login): 'UNREAD' the items in force today (not withdrawn, their period begun and not over) that the user has not
-- marked read here, 'READ' those marked read; newest first.
SELECT N.ID, N.TITEL, N.TEXT, N.HTML_TEXT, N.DATUM, N.DATUM_VON, N.DATUM_BIS, N.LANGUAGE, N.ID_T_NEWS_KAT,
       K.KURZ AS T_NEWS_KAT_KURZ, K.LANG AS T_NEWS_KAT_LANG
FROM NEWS N
LEFT JOIN T_NEWS_KAT K ON K.ID = N.ID_T_NEWS_KAT
WHERE (@pACTION = N'READ' AND EXISTS (SELECT 1 FROM NEWS_GELESEN G WHERE G.ID_NEWS = N.ID AND G.ID_USERS = @pID_USERS AND G.APP = N'NG'))
   OR (@pACTION = N'UNREAD' AND ISNULL(N.UNZULASSIG, 0) = 0
       AND (N.DATUM_VON IS NULL OR N.DATUM_VON <= GETDATE())
       AND (N.DATUM_BIS IS NULL OR DATEDIFF(day, GETDATE(), N.DATUM_BIS) >= 0)
       AND NOT EXISTS (SELECT 1 FROM NEWS_GELESEN G WHERE G.ID_NEWS = N.ID AND G.ID_USERS = @pID_USERS AND G.APP = N'NG'))
ORDER BY N.DATUM DESC, N.ID DESC;
