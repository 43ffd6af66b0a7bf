-- Issue 25: the imports, further: CIM waybills (021 C_CIM_FB_Imp from 028 C_CIM.ImportCIM_Frachtbriefe) (plain T-SQL).
-- A waybill file's parts go to the FB_ table of their element's name, linked by ID_FB_frachtbriefe; the file itself, its
-- name, its message (the status after the name's last underscore) and a PDF of the same name are kept with the waybill.
ALTER TABLE FB_frachtbriefe ADD absender NVARCHAR(255) NULL
GO
ALTER TABLE FB_frachtbriefe ADD FILE_XML VARBINARY(MAX) NULL
GO
ALTER TABLE FB_frachtbriefe ADD FILE_NAME_XML NVARCHAR(150) NULL
GO
ALTER TABLE FB_frachtbriefe ADD CIM_STATUS NVARCHAR(150) NULL
GO
ALTER TABLE FB_frachtbriefe ADD FILE_PDF VARBINARY(MAX) NULL
GO
ALTER TABLE FB_frachtbriefe ADD FILE_NAME_PDF NVARCHAR(150) NULL
GO
CREATE TABLE FB_wagen (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, wagennr NVARCHAR(50) NULL, ID_FB_frachtbriefe INT NULL)
GO
