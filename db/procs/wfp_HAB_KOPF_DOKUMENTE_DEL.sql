-- wfp_HAB_KOPF_DOKUMENTE_DEL @ID: one document of a timber entry header.
DELETE FROM HAB_KOPF_DOKUMENTE WHERE ID = @ID;
