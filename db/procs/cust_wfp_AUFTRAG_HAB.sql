-- cust_wfp_AUFTRAG_HAB @pID_HAB_KOPF, @pID_AUFTRAG_KOPF, @pID_USERS, @pID_ACL: a customer's own note when a timber list and a
-- work order are joined or an order's billing data saved (F_HAB, F_HAB_Auftrag, F_Auftrag); a text in the first cell is
-- shown. No customer rules here: no rows.
SELECT CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
