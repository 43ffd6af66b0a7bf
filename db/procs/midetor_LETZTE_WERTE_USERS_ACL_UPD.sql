-- midetor_LETZTE_WERTE_USERS_ACL_UPD @pValueName, @pIdUsers, @pIdACL, and the kind of value the caller sets: changes the
-- stored last value of that name, user and organisation; the kinds the call leaves out keep theirs.
UPDATE LETZTE_WERTE_USERS_ACL
SET VALUE_BIT = COALESCE(@pValueBit, VALUE_BIT), VALUE_NUMBER = COALESCE(@pValueNumber, VALUE_NUMBER),
    VALUE_DOUBLE = COALESCE(@pValueDouble, VALUE_DOUBLE), VALUE_TEXT = COALESCE(@pValueText, VALUE_TEXT),
    VALUE_BINARY = COALESCE(@pValueBinary, VALUE_BINARY)
WHERE VALUE_NAME = @pValueName
  AND ((@pIdUsers IS NULL AND ID_USERS IS NULL) OR ID_USERS = @pIdUsers)
  AND ((@pIdACL IS NULL AND ID_ACL IS NULL) OR ID_ACL = @pIdACL);
