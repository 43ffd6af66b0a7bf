-- cust_midetor_BRIRIVO_SERIENANDERUNG_UPD @pID_KOPF, @pID_USERS, @pID_ACL, @pTYP: a customer's own follow-up on a record of table
-- @pTYP after a serial change (C_LogistikJALVEVIA_Comm.CustUpdOnSerienanderung, from the notices' serial change
-- F_BRIRIVO_BM_Anderung); its result is not read. No customer rules here: nothing changes.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
