-- Issue 26, further (settings): the target hours' holidays (017 F_KLR_SollStunden marks them in its hours grid).
CREATE TABLE TSM_FEIERTAGE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DATUM DATETIME NULL,
    KURZ NVARCHAR(100) NULL
)
GO
