-- cust_midetor_AUFTRAG_HAB @pID_HAB_KOPF, @pID_AUFTRAG_KOPF, @pID_USERS, @pID_ACL: a customer's own note when a work order's
-- timber lists are assigned (F_Auftrag); a text in the first cell is shown; midetor_ is this procedure's other name
-- (cust_wfp_AUFTRAG_HAB). No customer rules here: no rows.
SELECT CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
