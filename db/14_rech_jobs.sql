-- Issue 23, further: what cancelling an invoice (C_Rech.Storno) reads when it prints the invoice and its cancellation
-- document (C_Rech.CreateRechnungDocument's goods lines).
ALTER TABLE WARENKATALOG ADD KOMMASTELLEN INT NULL
GO
