-- Cost projects (node T_KLR_PROJEKT, 017 F_A_T_KLR_PROJEKT: the generic table editor, C_TableUni.Save writes STANDART).
ALTER TABLE T_KLR_PROJEKT ADD STANDART BIT NOT NULL DEFAULT 0
GO
-- The user's skin palette (028 F_Main_Ribb.ChangedController stores it with SKIN_NAME when the skin changes).
ALTER TABLE USERS ADD SKIN_PALETTE NVARCHAR(200) NULL
GO
