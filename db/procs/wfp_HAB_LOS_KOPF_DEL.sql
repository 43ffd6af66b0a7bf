-- wfp_HAB_LOS_KOPF_DEL @ID, @ID_USERS: a timber list's lot that no entry refers to any more (C_LieferscheinAbgleich).
DELETE FROM HAB_LOS_KOPF WHERE ID = @ID;
