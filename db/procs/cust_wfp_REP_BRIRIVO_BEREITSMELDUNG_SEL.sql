-- cust_wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL @pID_BEREITSMELDUNG: a customer's own fields for a wood-ready notice's print (026
-- R_BririvoBM). No customer fields here: the notice's ID.
SELECT BM.ID FROM BEREITSMELDUNG BM WHERE BM.ID = @pID_BEREITSMELDUNG;
