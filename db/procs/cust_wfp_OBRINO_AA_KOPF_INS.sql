-- cust_wfp_OBRINO_AA_KOPF_INS @pID_OBRINO_KOPF, @pID_USER, @pID_ACL: a new work order of the measure @pID_OBRINO_KOPF (the work
-- orders page's Neu); its ID in the first cell. The customer's hook in its plainest form (no customer rules): the page then writes
-- the order's fields.
INSERT INTO OBRINO_AA_KOPF (ID_OBRINO_KOPF, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG)
VALUES (@pID_OBRINO_KOPF, @pID_USER, @pID_USER, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
