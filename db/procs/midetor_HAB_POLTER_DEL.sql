-- midetor_HAB_POLTER_DEL @ID, @ID_USERS: a timber list's pile, after its entries (the pile grid's delete, inside its
-- transaction), with its free-fields row and its map drawings.
DELETE FROM POLTER_FREE WHERE ID_POLTER = @ID;
DELETE FROM POLTER_GEO WHERE ID_POLTER = @ID;
DELETE FROM POLTER WHERE ID = @ID;
