-- Cost projects (node T_KLR_PROJEKT, 017 F_A_T_KLR_PROJEKT: the generic table editor, C_TableUni.Save writes STANDART).
ALTER TABLE T_KLR_PROJEKT ADD STANDART BIT NOT NULL DEFAULT 0
GO
-- The user's skin palette (028 F_Main_Ribb.ChangedController stores it with SKIN_NAME when the skin changes).
ALTER TABLE USERS ADD SKIN_PALETTE NVARCHAR(200) NULL
GO
-- Documents of the older program kept for an address (JaldeRio C_Gen_ADR's receipt columns 166-168, 210-214, the address
-- preview's "Belege" section; 017 ucAdrTabBelege reads DOC_DIRECTORY for a file name).
CREATE TABLE MIDETOR32_DOKUMENTE (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_ADR INT NULL,
    ART NVARCHAR(100) NULL,
    DATUM DATETIME NULL,
    DOC_NUMMER NVARCHAR(50) NULL,
    VERTRAG NVARCHAR(50) NULL,
    ZAHLBETRAG DECIMAL(18, 2) NULL,
    ZAHLDATUM DATETIME NULL,
    DOC_FILENAME NVARCHAR(255) NULL,
    DOC_DIRECTORY NVARCHAR(500) NULL,
    BEMERKUNG NVARCHAR(MAX) NULL
)
GO
