-- midetor_HAB_ZERT_EK_INS @pID_HAB, @pID_USERS, @pID_ADR_ZERT, @pPROZENT: a certificate an entry is bought under; returns its ID;
-- midetor_ is this procedure's other name (wfp_HAB_ZERT_EK_INS).
INSERT INTO HAB_ZERT_EK (ID_HAB, ID_ADR_ZERT, PROZENT, ID_USERS, DATUM) VALUES (@pID_HAB, @pID_ADR_ZERT, @pPROZENT, @pID_USERS, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
