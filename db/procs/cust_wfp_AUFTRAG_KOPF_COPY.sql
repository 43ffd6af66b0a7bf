-- cust_wfp_AUFTRAG_KOPF_COPY @pID_AUFTRAG_KOPF_ORIGINAL, @pID_AUFTRAG_KOPF_NEW: a customer's own follow-up after a work order
-- is copied (C_Auftrag's copy); its result is not read. No customer rules here: nothing changes.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
