-- wfp_HAB_MANTEL_INS @MANTEL_ID: a new line of a jacket measurement; returns its ID.
INSERT INTO HAB_MANTEL (MANTEL_ID) VALUES (@MANTEL_ID);
SELECT SCOPE_IDENTITY() AS ID;
