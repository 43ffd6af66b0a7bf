-- cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_ASSISTENT_PRUF @pID_DC, @pDC_ASSISTENT, @pID_USERS, @pID_ACL: a customer's own check of a
-- delivery confirmation the planning assistant made (028 ucGridDCAssitent.CustAssistentPrufung: a kind INFO/FEHLER/SICHER
-- and its text). No customer check here: no row, the assistant goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
