-- Issue 23, further: what cancelling an invoice (C_Rech.Storno) reads when it prints the invoice and its cancellation
-- document (C_Rech.CreateRechnungDocument's goods lines).
ALTER TABLE WARENKATALOG ADD KOMMASTELLEN INT NULL
GO
-- The cancellation invoice's header (ucKopf_edit as F_VermStornogrund opens it, midetor_RECH_KOPF_SEL): the business cases'
-- lock flag and order, the cash discount days, the fiscal representative, calendar days of the payment term.
ALTER TABLE T_GESCHAEFTSFALL ADD UNZULASSIG BIT NOT NULL DEFAULT 0
GO
ALTER TABLE T_GESCHAEFTSFALL ADD LDNR INT NULL
GO
ALTER TABLE RECH_KOPF ADD SKONTOTAGE1 INT NULL
GO
ALTER TABLE RECH_KOPF ADD SKONTOTAGE2 INT NULL
GO
ALTER TABLE RECH_KOPF ADD ID_ADR_FISKALVERTRETUNG INT NULL
GO
ALTER TABLE RECH_KOPF ADD IST_KALENDER_TAGE BIT NULL
GO
-- An invoice's attachments (ucKopf_edit's documents; those marked for mail go with the mail and the XRechnung).
CREATE TABLE RECH_KOPF_ANHANGE (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_RECH_KOPF INT NOT NULL, ID_USERS INT NULL,
    DOKUMENT NVARCHAR(255) NULL, DOKUMENT_FILE VARBINARY(MAX) NULL, EMAIL_VERSAND BIT NOT NULL DEFAULT 0)
GO
-- The timber lines' surcharge groups of an invoice (moved and copied with its timber lines by C_Rech.Storno).
CREATE TABLE RECH_HOLZ_ABSCHLAG_KOPF (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_RECH_KOPF INT NOT NULL)
GO
-- What printing an invoice writes back to its timber (C_Rech.SaveHAB_RECH_DATA): the contract price found, when, the
-- currency and rate, the invoiced quantity in the invoice's unit.
ALTER TABLE HAB_RECH_DATA ADD ID_VERTRAG_PREIS INT NULL
GO
ALTER TABLE HAB_RECH_DATA ADD DATUM_PREISFINDUNG DATETIME NULL
GO
ALTER TABLE HAB_RECH_DATA ADD ID_T_WAEHRUNG INT NULL
GO
ALTER TABLE HAB_RECH_DATA ADD KURS DECIMAL(18,6) NULL
GO
ALTER TABLE HAB_RECH_DATA ADD MENGE DECIMAL(18,4) NULL
GO
ALTER TABLE RECH_HOLZ_HAB ADD ID_VERTRAG_MENGEN INT NULL
GO
