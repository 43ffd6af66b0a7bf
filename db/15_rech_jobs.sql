-- What mailing an invoice (C_Rech.Email, the invoice form's mail item) writes once the mail is
-- sent: who sent it last and when, and which documents went (STORNIERT: 1 the invoice, 2 the delivery note, 3 both,
-- 0 a cancellation).
ALTER TABLE RECH_KOPF ADD LETZT_USER NVARCHAR(50) NULL
GO
ALTER TABLE RECH_KOPF ADD LETZT_AMDT DATETIME NULL
GO
ALTER TABLE RECH_KOPF ADD STORNIERT TINYINT NULL
GO
