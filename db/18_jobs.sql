-- The address category form's rail-category lookup (017 F_A_T_KAT_ADRESS, T_KAT_ADRESSE_ViewModel: entries not flagged
-- UNZULASSIG, sorted by LDNR).
ALTER TABLE T_BAHN_KAT ADD LDNR INT NULL
GO
ALTER TABLE T_BAHN_KAT ADD UNZULASSIG BIT NULL DEFAULT 0
GO
