-- wfp_HAB_DEL @ID, @ID_USERS: one timber entry with the rows that hang on it (additional fields, sale data, documents,
-- certificates, height and EUDR links); its callers (c_hab's serial change and copy, the stack members of ucHabHDS and
-- F_HAB) run it inside their transaction.
DELETE FROM HAB_ZUSATZ WHERE ID_HAB = @ID;
DELETE FROM HAB_RECH_DATA WHERE ID_HAB = @ID;
DELETE FROM HAB_DOKUMENTE WHERE ID_HAB = @ID;
DELETE FROM HAB_ZERT_EK WHERE ID_HAB = @ID;
DELETE FROM HAB_ZERT_VK WHERE ID_HAB = @ID;
DELETE FROM HAB_HOEHEN_HAB WHERE ID_HAB = @ID;
DELETE FROM HAB_EUDR_KOPF WHERE ID_HAB = @ID;
DELETE FROM HAB WHERE ID = @ID;
