-- cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_UPD @pID_LIEFERSCHEIN_DETAIL, @pID_USERS, @pID_ACL: a customer's own step after a delivery
-- note line was matched with timber entries (C_LieferscheinAbgleich.Abgleich). No customer step here: nothing is changed.
SELECT CAST('' AS NVARCHAR(255)) AS MELDUNG WHERE 1 = 0;
