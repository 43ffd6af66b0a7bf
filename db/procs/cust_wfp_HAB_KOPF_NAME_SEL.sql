-- cust_wfp_HAB_KOPF_NAME_SEL @pID_USERS, @pID_ACL: a customer's own number for a new timber entry header. No customer
-- numbering here: no row, the program's number generator gives it.
SELECT CAST(NULL AS NVARCHAR(100)) AS NAME WHERE 1 = 0;
