-- cust_wfp_REP_BRIRIVO_LIEFERSCHEIN_DETAIL_SEL @pID_LIEFERSCHEIN: a customer's own fields for the timber lines of a delivery note's print (026
-- R_BririvoLI). No customer fields here: the lines' IDs.
SELECT D.ID, D.ID_LIEFERSCHEIN FROM LIEFERSCHEIN_DETAIL D WHERE D.ID_LIEFERSCHEIN = @pID_LIEFERSCHEIN;
