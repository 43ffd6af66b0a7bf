-- Timber jobs: what a new notice from the notices' node (F_VermWizzard with C_WizardBM, F_IZ_Ribb's
-- timber selection, F_BM), its pile map and its serial change read and write.
-- The notice's timber grid: its chosen columns, grouping and number of groups (c_BM.SaveCol, F_IZ_Ribb, C_WizardBM).
ALTER TABLE BM_KOPF ADD CONFIG_HOLZ NVARCHAR(MAX) NULL
GO
