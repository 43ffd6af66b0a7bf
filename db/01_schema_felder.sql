-- Which input fields of a form are editable and mandatory (LanreTo C_Controls.RefreshEingabePlicht), per tree node and tab.
CREATE TABLE EINST_FELD_EING_PLICHT (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TREEVIEW NVARCHAR(100) NULL,
    MODULE NVARCHAR(100) NULL,
    FELD NVARCHAR(100) NULL,
    EINGABE BIT NULL,
    PLICHT BIT NULL,
    MOBILE BIT NULL,
    ID_T_ERFASSUNGSART INT NULL
)
GO
