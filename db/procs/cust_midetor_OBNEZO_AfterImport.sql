-- cust_midetor_OBNEZO_AfterImport @ID_ADDON, @ID_USER, @ID_ACL: a customer's own step after an import (the imported IDs
-- are in ADDON_SELECTED_IDS); its one row is a message and its status (1 shown as information, 2 as an error).
-- No customer step here: no row, nothing shown.
SELECT CAST('' AS NVARCHAR(255)) AS MELDUNG, 0 AS STATUS WHERE 1 = 0;
