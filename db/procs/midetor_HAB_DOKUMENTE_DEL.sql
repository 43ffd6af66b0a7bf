-- midetor_HAB_DOKUMENTE_DEL @ID: one document of a timber entry.
DELETE FROM HAB_DOKUMENTE WHERE ID = @ID;
