-- midetor_LETZTE_WERTE_USERS_ACL_INS @pValueName, @pIdUsers, @pIdACL, @pValueBit | @pValueNumber | @pValueDouble |
-- @pValueText | @pValueBinary: stores a last value (each caller passes one kind; the others stay NULL).
INSERT INTO LETZTE_WERTE_USERS_ACL (VALUE_NAME, ID_USERS, ID_ACL, VALUE_BIT, VALUE_NUMBER, VALUE_DOUBLE, VALUE_TEXT, VALUE_BINARY)
VALUES (@pValueName, @pIdUsers, @pIdACL, @pValueBit, @pValueNumber, @pValueDouble, @pValueText, @pValueBinary);
