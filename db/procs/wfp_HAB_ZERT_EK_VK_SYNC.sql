-- wfp_HAB_ZERT_EK_VK_SYNC @pID_HAB, @pID_USERS: the entry @pID_HAB is sold under the certificates it is bought under, with the same
-- shares (the settings' default name for the option SQLspHAB_ZERT_SYNC, which no caller in the program runs); returns nothing.
DELETE FROM HAB_ZERT_VK WHERE ID_HAB = @pID_HAB;
INSERT INTO HAB_ZERT_VK (ID_HAB, ID_ADR_ZERT, PROZENT, ID_USERS, DATUM)
SELECT ID_HAB, ID_ADR_ZERT, PROZENT, @pID_USERS, GETDATE() FROM HAB_ZERT_EK WHERE ID_HAB = @pID_HAB;
