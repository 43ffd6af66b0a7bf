-- midetor_HAB_LOS_KOPF_DOKUMENTE_DEL @ID: one document of a timber entry lot.
DELETE FROM HAB_LOS_KOPF_DOKUMENTE WHERE ID = @ID;
