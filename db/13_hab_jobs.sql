-- Timber jobs: what the lot presets, the notices and their serial change read and write.
-- Lot presets (F_Losvorgabe's save): the organisation and user that made or changed a preset.
ALTER TABLE LOS_VORGABE ADD ID_ACL INT NULL
GO
ALTER TABLE LOS_VORGABE ADD ID_USERS INT NULL
GO
ALTER TABLE LOS_VORGABE ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE LOS_VORGABE ADD DATUM_ANDERUNG DATETIME NULL
GO
