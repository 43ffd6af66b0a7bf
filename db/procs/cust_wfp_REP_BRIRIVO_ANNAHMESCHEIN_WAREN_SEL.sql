-- cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL @pID_ANNAHMESCHEIN: a customer's own fields for the goods lines of an acceptance slip's print (026
-- R_LgsaANH). No customer fields here: the lines' IDs.
SELECT W.ID, W.ID_ANNAHMESCHEIN FROM ANNAHMESCHEIN_WAREN W WHERE W.ID_ANNAHMESCHEIN = @pID_ANNAHMESCHEIN;
