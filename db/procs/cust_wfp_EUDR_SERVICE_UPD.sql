-- cust_wfp_EUDR_SERVICE_UPD @pID_KOPF, @pID_USERS, @pERROR, @pTYP, @pXML: a customer's own handling of an EUDR service reply
-- (IS_ERROR, ERROR_TEXT). No customer rule here: no row, so the reply stands as the program saved it.
SELECT CAST(0 AS BIT) AS IS_ERROR, CAST(NULL AS NVARCHAR(255)) AS ERROR_TEXT WHERE 1 = 0;
