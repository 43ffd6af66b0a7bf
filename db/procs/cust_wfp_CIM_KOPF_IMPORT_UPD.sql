-- cust_wfp_CIM_KOPF_IMPORT_UPD @pID, @pID_USERS, @pID_ACL: a customer's own step after a note was made or updated from
-- an imported waybill (021 C_CIM_FB_Imp.Import_CIM, which discards the result). No customer rules here: nothing.
SELECT 1 WHERE 1 = 0;
