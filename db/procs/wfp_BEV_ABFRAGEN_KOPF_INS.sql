-- wfp_BEV_ABFRAGEN_KOPF_INS @ID_ACL, @ID_USERS: a new cadastral query (F_BEVSchnitstelle's save of a new one, F_BEVImpGPX's
-- picked waypoint); its ID in the first cell. The callers then write its point, radius and note.
INSERT INTO BEV_ABFRAGEN_KOPF (ID_ACL, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG) VALUES (@ID_ACL, @ID_USERS, @ID_USERS, GETDATE(), GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
