-- wfp_HAB_ZERT_EK_DEL @pID, @pID_USERS: takes a purchase certificate (the HAB_ZERT_EK row @pID) off its entry.
DELETE FROM HAB_ZERT_EK WHERE ID = @pID;
