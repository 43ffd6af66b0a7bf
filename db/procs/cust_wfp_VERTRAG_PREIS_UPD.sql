-- cust_wfp_VERTRAG_PREIS_UPD @pID, @pID_USERS, @pID_ACL: a customer's own follow-up after a contract's price line is saved
-- (c_vertrag.CustomUpdAfterVertragPreisSave). No customer rules here: it does nothing.
SELECT 1 AS RESULT WHERE 1 = 0;
