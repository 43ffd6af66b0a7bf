-- cust_wfp_EUDR_NEU_PREFILL @pID_ACL, @pID_USERS, @pID_KOPF, @pMODUL, @pID_MODUL: a customer's own prefill of the new EUDR
-- statement @pID_KOPF made from the module @pMODUL's row @pID_MODUL (C_EUDR.prefillOnNew). No customer rules here: it
-- changes nothing and answers no rows.
SELECT NULL AS ID WHERE 1 = 0;
