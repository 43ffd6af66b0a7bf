-- midetor_HAB_LOS_KOPF_DEL @ID, @ID_USERS: a timber list's lot, after its entries (c_hab.DeleteLos, inside its
-- transaction), with its documents.
DELETE FROM HAB_LOS_KOPF_DOKUMENTE WHERE ID_HAB_LOS_KOPF = @ID;
DELETE FROM HAB_LOS_KOPF WHERE ID = @ID;
