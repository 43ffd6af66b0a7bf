-- cust_wfp_EUDR_SERVICE_PRUF @pID_KOPF, @pID_USERS, @pID_ACL, @pTYP: a customer's own check before an EUDR service call
-- (error kind, text). No customer rule here: no row, so the call goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS FEHLER_NR, CAST(NULL AS NVARCHAR(255)) AS FEHLER_TEXT WHERE 1 = 0;
