-- Columns the invoice forms' customer block reads (028_ObneZo ucKunde: the customer's country), plain T-SQL.
ALTER TABLE ADR ADD ID_T_NATIONEN INT NULL
GO
