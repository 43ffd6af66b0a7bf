-- Timber lists: the NH booking of a list's entries (c_hab.OnNHholzBuchen_ItemClick, F_HAB_NHholz):
-- a species' NH species and its share in percent of the volume.
ALTER TABLE T_HOLZART ADD ID_T_HOLZART_NH INT NULL
GO
ALTER TABLE T_HOLZART ADD NH_ANTEIL INT NULL
GO
-- The sync of notices to the logistics service (C_NetLogistik.SyncBereitstellung, the serial change's bbiSyncNL): a notice's
-- and a pile's GUID (sent with the notice, the service's ids found by them), the piles synced with the service's ids.
ALTER TABLE BM_KOPF ADD GUID UNIQUEIDENTIFIER NULL
GO
ALTER TABLE POLTER ADD GUID UNIQUEIDENTIFIER NULL
GO
CREATE TABLE NL_BEREITSTELLUNG_POLTER (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, BM_KOPF_ID INT NULL, POLTER_ID INT NULL, NL_FERTIGMELDUNG_ID INT NULL, NL_POLTER_ID INT NULL, DATUM_SYNC DATETIME NULL)
GO
