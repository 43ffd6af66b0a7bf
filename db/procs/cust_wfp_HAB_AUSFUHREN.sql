-- cust_wfp_HAB_AUSFUHREN @pID_HAB_AUSFUHREN_LOG: a customer's own step after F_HAB's Ausführen has changed the sale kind
-- (c_hab.OnAusfuhren_ItemClick reads the first row's text and shows it when not empty). No customer rules here: one empty text.
SELECT '' AS MELDUNG;
