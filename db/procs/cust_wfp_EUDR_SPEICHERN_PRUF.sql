-- cust_wfp_EUDR_SPEICHERN_PRUF @pID_KOPF, @pID_USERS, @pID_ACL: a customer's own check after the EUDR statement @pID_KOPF
-- is saved (C_EUDR.CustPrufungOnSave: rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
