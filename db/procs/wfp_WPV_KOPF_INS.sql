-- wfp_WPV_KOPF_INS @ID_ADR, @NUMMER, @ID_T_FWJ, @BEMERKUNG, @ID_ACL, @ID_USERS, @ID_USERS_AND: a new forest-care contract
-- header of the owner and year with its number and remark, made and changed now by the user; returns its ID
-- (tsb_Aktion WPV_KOPIE copies the other columns onto it).
INSERT INTO WPV_KOPF (ID_ADR, NUMMER, ID_T_FWJ, BEMERKUNG, ID_ACL, ID_USERS, DATUM, ID_USERS_ANDERUNG, DATUM_ANDERUNG)
VALUES (@ID_ADR, @NUMMER, @ID_T_FWJ, @BEMERKUNG, @ID_ACL, @ID_USERS, GETDATE(), @ID_USERS_AND, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
