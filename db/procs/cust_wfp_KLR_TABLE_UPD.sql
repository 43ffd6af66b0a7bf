-- cust_wfp_KLR_TABLE_UPD @pID_USERS, @pID_ACL: a customer's own refresh of the cost accounting table before the cost accounting
-- view is shown again (F_IZ_Ribb.KLRRefresh, its refresh item; a row of kind INFO/FEHLER/SICHER and text). No customer rules
-- here: no rows, nothing changes.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
