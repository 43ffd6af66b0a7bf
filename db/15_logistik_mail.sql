-- The logistics notices' mail. The exchange mails sent (C_JALVEVIABase.InsertIntoJalveviaMAIL: one row a mail,
-- its exchange record, the recipient's address, the mail's header and body, the sent message as EML_FILE).
CREATE TABLE JALVEVIA_MAIL (
    ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ID_JALVEVIA_FILE INT NULL,
    ID_ADR INT NULL,
    MAIL_FROM NVARCHAR(MAX) NULL,
    MAIL_TO NVARCHAR(MAX) NULL,
    MAIL_SUBJECT NVARCHAR(MAX) NULL,
    MAIL_BODY NVARCHAR(MAX) NULL,
    MAIL_DATE NVARCHAR(50) NULL,
    IST_RECEIVED BIT NOT NULL DEFAULT 0,
    EML_FILE VARBINARY(MAX) NULL
)
GO
