-- Cost projects (node T_KLR_PROJEKT, 017 F_A_T_KLR_PROJEKT: the generic table editor, C_TableUni.Save writes STANDART).
ALTER TABLE T_KLR_PROJEKT ADD STANDART BIT NOT NULL DEFAULT 0
GO
