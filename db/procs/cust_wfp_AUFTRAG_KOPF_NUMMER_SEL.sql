-- cust_wfp_AUFTRAG_KOPF_NUMMER_SEL @pID_USERS, @pID_ACL: a customer's own rule for the number of a new work order, in
-- the first cell. No customer rule here: no row, so the order takes its number from the AUFTRAG number range.
SELECT CAST(NULL AS NVARCHAR(50)) AS NUMMER WHERE 1 = 0;
