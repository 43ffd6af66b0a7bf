-- Issue 26 (selections, models, settings and jobs of the main window's ribbon): the columns of the saved models (MODELS)
-- that F_ModelsDX reads and writes: the import's customer key, the write protection, who changed it and when.
ALTER TABLE MODELS ADD KU_UID NVARCHAR(100) NULL
GO
ALTER TABLE MODELS ADD IST_SCHREIBGESCHUTZT BIT NULL
GO
ALTER TABLE MODELS ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE MODELS ADD DATUM_ANDERUNG DATETIME NULL
GO
