-- cust_wfp_REP_BRIRIVO_TRANSPORTAUFTRAG_SEL @pID_TRANSPORTAUFTRAG: a customer's own fields for a transport order's print (026
-- R_BririvoTA). No customer fields here: the order's ID.
SELECT TA.ID FROM TRANSPORTAUFTRAG TA WHERE TA.ID = @pID_TRANSPORTAUFTRAG;
