-- cust_wfp_AUFTRAG_ABWICKLUNG_STAMMDATEN_ACL @pID_ACL_USER_LOGGED_IN, @pID_AUFTRAG_KOPF, @pID_USER, @pAbwicklungsauswahl: a
-- customer's own organisations whose master data a work order's assignment list (F_Auftrag) offers, one ID a row. No
-- customer rules here: no rows, so the list is not narrowed.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
