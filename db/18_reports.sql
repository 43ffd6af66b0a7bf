-- Columns that the reports of 026_ObtaTro read and the tables lack (plain T-SQL): the order report's goods list (R_Auftrag:
-- net total and the two additional texts, read as bytes like the other documents' texts).
ALTER TABLE AUFTRAG_KOPF_WAREN ADD NETTOPREIS DECIMAL(18,4) NULL
GO
ALTER TABLE AUFTRAG_KOPF_WAREN ADD ZUS_TEXT_RTF1 VARBINARY(MAX) NULL
GO
ALTER TABLE AUFTRAG_KOPF_WAREN ADD ZUS_TEXT_RTF2 VARBINARY(MAX) NULL
GO
