-- cust_wfp_REP_USERS_SEL @IDs: a customer's own fields of the users in the users' report (026 R_Users, detail of
-- wfp_REP_USERS_SEL by ID_USERS); none in the standard database: the key alone.
SELECT USERS.ID AS ID_USERS
FROM USERS
WHERE USERS.ID = CAST(@IDs AS INT)
   OR ',' + REPLACE(@IDs, ' ', '') + ',' LIKE '%,' + CAST(USERS.ID AS NVARCHAR(20)) + ',%'
