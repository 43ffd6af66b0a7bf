-- wfp_REP_USERS_SEL @IDs: the users whose IDs are in @IDs (a comma list or one ID) for the users' report (026 R_Users,
-- 020's module USERS): short and long name, and the app login that its QR code joins with the option APP_SERVICE_URL.
SELECT USERS.ID, USERS.KURZ, USERS.LANG, USERS.APP_USERNAME,
       (SELECT OPTIONEN.TEXT_VALUE FROM OPTIONEN WHERE OPTIONEN.PROPERTY = 'APP_SERVICE_URL') AS APP_SERVICE_URL
FROM USERS
WHERE USERS.ID = CAST(@IDs AS INT)
   OR ',' + REPLACE(@IDs, ' ', '') + ',' LIKE '%,' + CAST(USERS.ID AS NVARCHAR(20)) + ',%'
ORDER BY USERS.KURZ
