-- cust_wfp_HAB_POLTER_SEL @pID_HAB_KOPF, @pID_USERS, @pID_ACL: a customer's own columns for the piles (a column ID_POLTER and
-- more). No customer columns here: no row.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
