-- cust_midetor_BRIRIVO_LIEFERSCHEIN_PRUF @pID_LIEFERSCHEIN, @pID_LIEFERSCHEIN_DETAIL, @pIST_VERMARKTUNG, @pID_USERS, @pID_ACL: a
-- customer's own check of a saved delivery note or line (a kind INFO/FEHLER/SICHER and its text; F_BRIRIVO_LSCH.CustPrufung).
-- No customer check here: no row, the save goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
