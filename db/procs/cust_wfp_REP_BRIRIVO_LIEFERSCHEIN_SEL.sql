-- cust_wfp_REP_BRIRIVO_LIEFERSCHEIN_SEL @pID_LIEFERSCHEIN: a customer's own fields for a delivery note's print (026 R_BririvoLI). No customer fields
-- here: its ID.
SELECT X.ID AS ID_LIEFERSCHEIN FROM LIEFERSCHEIN X WHERE X.ID = @pID_LIEFERSCHEIN;
