-- cust_wfp_VERTRAG_COPY @pID_VERTRAG_KOPF_ORIGINAL, @pID_VERTRAG_KOPF_NEW: a customer's own follow-up after a contract is
-- copied (c_vertrag.Copy). No customer rules here: it does nothing.
SELECT 1 AS RESULT WHERE 1 = 0;
