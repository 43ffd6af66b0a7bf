-- cust_wfp_REP_BRIRIVO_LIEFERSCHEIN_WAREN_SEL @pID_LIEFERSCHEIN: a customer's own fields for the goods lines of a delivery note's print (026
-- R_BririvoLI). No customer fields here: the lines' IDs.
SELECT W.ID, W.ID_LIEFERSCHEIN FROM LIEFERSCHEIN_WAREN W WHERE W.ID_LIEFERSCHEIN = @pID_LIEFERSCHEIN;
