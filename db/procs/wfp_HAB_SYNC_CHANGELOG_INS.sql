-- wfp_HAB_SYNC_CHANGELOG_INS @TABELLE, @AKTION, @QUELLE, @ID, @ID_USERS: one row of the timber entry's change log
-- (C_hab_Log): which table's record was inserted, changed, deleted or released, by whom and when.
INSERT INTO HAB_SYNC_CHANGELOG (TABELLE, AKTION, QUELLE, ID_DATA, ID_USERS, DATUM) VALUES (@TABELLE, @AKTION, @QUELLE, @ID, @ID_USERS, GETDATE());
