-- cust_wfp_AUFTRAG_ABWICKLUNG_PRUF @pID_AUFTRAG_KOPF, @pID_USERS, @pID_ACL: a customer's own check after a work order's
-- assignments (workers, machines, cost objects, ...) are saved; a text in the first cell is shown to the user. No customer
-- rules here: no row.
SELECT CAST(NULL AS NVARCHAR(500)) AS MELDUNG WHERE 1 = 0;
