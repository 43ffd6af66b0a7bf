-- midetor_HAB_KOPF_DEL @ID, @ID_USERS: deletes a timber entry header with its entries (and their additional fields), lots,
-- piles and settings row (c_hab.Delete, inside its transaction).
DELETE FROM HAB_ZUSATZ WHERE ID_HAB IN (SELECT ID FROM HAB WHERE ID_HAB_KOPF = @ID);
DELETE FROM HAB WHERE ID_HAB_KOPF = @ID;
DELETE FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = @ID;
DELETE FROM POLTER WHERE ID_HAB_KOPF = @ID;
DELETE FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF = @ID;
DELETE FROM HAB_KOPF WHERE ID = @ID;
