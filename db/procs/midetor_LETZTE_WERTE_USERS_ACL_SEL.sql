-- midetor_LETZTE_WERTE_USERS_ACL_SEL @pValueName, @pIdUsers, @pIdACL: the stored last value of that name for the user
-- and organisation; a key the call leaves out (NULL) matches rows stored without it.
SELECT ID, VALUE_NAME, ID_USERS, ID_ACL, VALUE_BIT, VALUE_NUMBER, VALUE_DOUBLE, VALUE_TEXT, VALUE_BINARY
FROM LETZTE_WERTE_USERS_ACL
WHERE VALUE_NAME = @pValueName
  AND ((@pIdUsers IS NULL AND ID_USERS IS NULL) OR ID_USERS = @pIdUsers)
  AND ((@pIdACL IS NULL AND ID_ACL IS NULL) OR ID_ACL = @pIdACL);
