-- cust_midetor_BRIRIVO_LIEFERSCHEIN_ABGLEICH_DETAIL_SEL @pIDs_LIEFERSCHEIN_DETAIL, @pID_USERS, @pID_ACL: a customer's own columns
-- for the delivery note lines of the reconciliation (F_BRIRIVO_Abgleich.RefreshDataDetailCustomFields), one row per line. No
-- customer columns here: only the line's and its note's keys, which the window skips.
SELECT LIEFERSCHEIN_DETAIL.ID AS ID_LIEFERSCHEIN_DETAIL, LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN
FROM LIEFERSCHEIN_DETAIL WHERE LIEFERSCHEIN_DETAIL.ID IN (SELECT ID FROM dbo.Split(@pIDs_LIEFERSCHEIN_DETAIL));
