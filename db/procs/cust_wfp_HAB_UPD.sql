-- cust_wfp_HAB_UPD @pID_HAB_KOPF, @pID_USERS, @pID_ACL, @pHabTable, @pID_HabTable: a customer's own update after a timber
-- entry table is saved; its one row's first column is a message to show. No customer update here: an empty message.
SELECT CAST('' AS NVARCHAR(255)) AS MELDUNG;
