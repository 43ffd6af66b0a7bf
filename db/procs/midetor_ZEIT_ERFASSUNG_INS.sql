-- midetor_ZEIT_ERFASSUNG_INS @pID_USERS, @pDATUM, @pID_ACL: a new time recording row (F_Zeiterfassung's save of a new one); returns its ID.
INSERT INTO ZEIT_ERFASSUNG (ID_USERS, DATUM, ID_ACL) VALUES (@pID_USERS, @pDATUM, @pID_ACL);
SELECT SCOPE_IDENTITY() AS ID;
