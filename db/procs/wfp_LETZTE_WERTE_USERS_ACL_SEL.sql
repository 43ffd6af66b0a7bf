-- wfp_LETZTE_WERTE_USERS_ACL_SEL @pValueName, @pIdUsers: the value the user last stored under that name (JaldeRio's
-- C_SqlDataSource.getTextUser reads VALUE_TEXT).
SELECT ID, VALUE_NAME, ID_USERS, VALUE_BIT, VALUE_NUMBER, VALUE_DOUBLE, VALUE_TEXT
FROM LETZTE_WERTE_USERS_ACL
WHERE VALUE_NAME = @pValueName AND ID_USERS = @pIdUsers
