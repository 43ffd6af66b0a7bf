-- cust_wfp_REP_BRIRIVO_ANNAHMESCHEIN_SEL @pID_ANNAHMESCHEIN: a customer's own fields for an acceptance slip's print (026 R_LgsaANH). No customer fields
-- here: its ID.
SELECT X.ID AS ID_ANNAHMESCHEIN FROM ANNAHMESCHEIN X WHERE X.ID = @pID_ANNAHMESCHEIN;
