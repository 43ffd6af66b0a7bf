-- wfp_BELEGE_INS @ID_USERS, @ID_BELEGE_KOPF: a new booked line of a receipt (F_Belege's cost-accounting page fills its
-- fields after); returns its ID.
INSERT INTO BELEGE (ID_BELEGE_KOPF, ID_USERS_ANDERUNG) VALUES (@ID_BELEGE_KOPF, @ID_USERS);
SELECT SCOPE_IDENTITY() AS ID;
