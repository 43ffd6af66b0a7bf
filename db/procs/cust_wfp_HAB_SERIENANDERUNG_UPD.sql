-- cust_wfp_HAB_SERIENANDERUNG_UPD @pID_USERS, @pID_ACL, @pIDS_HAB, ...: a customer's own step after a serial change of timber
-- entries (F_HAB_Anderung). No customer step here: nothing is changed.
SELECT CAST('' AS NVARCHAR(255)) AS MELDUNG WHERE 1 = 0;
