-- wfp_HAB_POLTER_DEL @ID, @ID_USERS: a timber list's pile that no entry refers to any more (C_LieferscheinAbgleich), with its
-- free-fields row.
DELETE FROM POLTER_FREE WHERE ID_POLTER = @ID;
DELETE FROM POLTER WHERE ID = @ID;
