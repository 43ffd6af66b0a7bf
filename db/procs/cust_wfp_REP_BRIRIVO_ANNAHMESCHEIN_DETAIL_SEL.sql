-- cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_DETAIL_SEL @pID_ANNAHMESCHEIN: a customer's own fields for the timber lines of an acceptance slip's print (026
-- R_LgsaANH). No customer fields here: the lines' IDs.
SELECT D.ID, D.ID_ANNAHMESCHEIN FROM ANNAHMESCHEIN_DETAIL D WHERE D.ID_ANNAHMESCHEIN = @pID_ANNAHMESCHEIN;
