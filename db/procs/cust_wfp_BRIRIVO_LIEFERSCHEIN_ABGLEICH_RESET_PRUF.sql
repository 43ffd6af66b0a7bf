-- cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_RESET_PRUF @pID_LIEFERSCHEIN_DETAIL, @pID_USERS, @pID_ACL: a customer's own check before a
-- delivery note line's reconciliation is undone (028 C_BririvoLieferschein.AbgliechZuruck: a kind INFO/FEHLER/SICHER and its
-- text). No customer check here: no row, the reset goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
