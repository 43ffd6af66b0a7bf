-- Invoices from an offer (C_Rech.CreateFromAngebot): the offer states whose offers may be invoiced.
ALTER TABLE T_ANGEBOTSTATUS ADD FUR_RECHNUNG BIT NULL DEFAULT 0
GO
-- The invoice header's fiscal representative, taken from its contract when the invoice has none (ucKopf_edit).
ALTER TABLE VERTRAG_KOPF ADD ID_ADR_FISKALVERTRETUNG INT NULL
GO
-- The offer numbers' counters (C_Angebot: the last number given for a number format, its date parts and ACL).
CREATE TABLE EINST_ANGEBOTNR_NUM (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, ID_EINST_ANGEBOTNR INT NOT NULL, LAST_NUMMER INT NULL, ACL NVARCHAR(50) NULL, B_YYYY INT NULL, B_YY INT NULL, B_MM INT NULL, B_DD INT NULL, S_YYYY INT NULL, S_YY INT NULL, S_MM INT NULL, S_DD INT NULL)
GO
-- What an invoice made from an offer takes over (C_Rech.CreateFromAngebot copies the offer's header by column name, its
-- goods, tax, deduction and timber rows): the lines' price, the deductions' base, the tax rows' cash-discount amounts,
-- the timber's contract prices, the header's rich text.
ALTER TABLE ANGEBOT_WAREN ADD PREIS DECIMAL(18,4) NULL
GO
ALTER TABLE RECH_WAREN ADD PREIS DECIMAL(18,4) NULL
GO
ALTER TABLE ANGEBOT_ABSCHLAG ADD PREIS_GRUND DECIMAL(18,4) NULL
GO
ALTER TABLE ANGEBOT_MWST ADD PREIS_SKONTO DECIMAL(18,4) NULL
GO
ALTER TABLE ANGEBOT_MWST ADD PREIS_GRUND_SKONTO DECIMAL(18,4) NULL
GO
ALTER TABLE ANGEBOT_HOLZ_HAB ADD ID_VERTRAG_MENGEN INT NULL
GO
ALTER TABLE ANGEBOT_HOLZ_HAB ADD ID_VERTRAG_PREIS INT NULL
GO
ALTER TABLE RECH_KOPF ADD ZUS_TEXT_RTF NVARCHAR(MAX) NULL
GO
-- An invoice's timber deductions (F_Rech_Abschlag: a value and its kind, 1 an amount, 2 a percentage of the line's price,
-- 3 an amount per unit), as the offer's.
ALTER TABLE RECH_HOLZ_ABSCHLAG ADD WERT DECIMAL(18,4) NULL
GO
ALTER TABLE RECH_HOLZ_ABSCHLAG ADD WERT_TYP INT NULL
GO
-- The timber's contract price (C_Rech.SetVertragPreise), beside the contract price row it came from.
ALTER TABLE RECH_HOLZ_HAB ADD VERTRAG_PREIS DECIMAL(18,4) NULL
GO
-- Who completed an offer (F_Angebot's completion before its print), and who made it when (the offers' list).
ALTER TABLE ANGEBOT_KOPF ADD ID_USERS_FREIGABE INT NULL
GO
ALTER TABLE ANGEBOT_KOPF ADD ID_USERS INT NULL
GO
ALTER TABLE ANGEBOT_KOPF ADD DATUM DATETIME NULL
GO
