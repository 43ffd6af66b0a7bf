-- What the main window reads when it builds its navigation (C_Main_TreeView) for a logged-in user: plain T-SQL.
ALTER TABLE T_KAT_ADRESS ADD LDNR INT NULL
GO
-- The module a user's main window opens with.
ALTER TABLE USERS ADD INIT_MODULE NVARCHAR(50) NULL
GO
