-- cust_wfp_RECH_XRECHNUNG_MWST @pID_RECH_KOPF, @pID_T_MWST: a customer's own tax category and exemption reason (BT118, BT120,
-- BT121) of a tax rate in the XRechnung. No customer rules here: no rows (the category follows the rate).
SELECT NULL AS BT118, NULL AS BT120, NULL AS BT121 WHERE 1 = 0;
