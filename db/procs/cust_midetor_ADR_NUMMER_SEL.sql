-- cust_midetor_ADR_NUMMER_SEL @pID_USERS, @pID_ACL, @pTYP: a customer's own rule for the number of a new address, in
-- the first cell. No customer rule here: no row, so the address tab searches the category's number range.
SELECT CAST(NULL AS NVARCHAR(12)) AS NUMMER WHERE 1 = 0;
