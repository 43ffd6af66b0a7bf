-- cust_wfp_BRIRIVO_TRANSPORTAUFTRAG_ASSISTENT_PRUF @pID_TA, @pTA_ASSISTENT, @pID_USERS, @pID_ACL: a customer's own check of a
-- transport order the assistant saved (a kind INFO/FEHLER/SICHER and its text; ucGridTaAssitent.CustAssistentPrufung). No
-- customer check here: no row, the order stays.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
