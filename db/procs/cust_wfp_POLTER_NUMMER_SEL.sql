-- cust_wfp_POLTER_NUMMER_SEL @pID_HAB_KOPF, @pID_USERS, @pID_ACL: a customer's own number for a new pile. No customer
-- numbering here: no row, the program's number generator gives it.
SELECT CAST(NULL AS NVARCHAR(20)) AS NUMMER WHERE 1 = 0;
