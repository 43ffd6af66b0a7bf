-- midetor_RECH_ZAHLUNG_INS @ID_USERS, @ID_RECH_KOPF, @ID_T_ZAHLART: a new payment of an invoice by its payment method;
-- returns its ID (the caller writes date and amount).
INSERT INTO RECH_ZAHLUNG (ID_USERS, ID_RECH_KOPF, ID_T_ZAHLART, DATUM_ANDERUNG) VALUES (@ID_USERS, @ID_RECH_KOPF, @ID_T_ZAHLART, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
