-- cust_wfp_REP_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL @pID_ANLIEFERBESTAETIGUNG: a customer's own fields for a delivery confirmation's
-- print (026 R_BririvoAN). No customer fields here: the confirmation's ID.
SELECT AN.ID FROM ANLIEFERBESTAETIGUNG AN WHERE AN.ID = @pID_ANLIEFERBESTAETIGUNG;
