-- cust_wfp_RECH_ABSCHLAG @pIdRechAbschlag: a customer's own rule run after a deduction line of an invoice that is flagged
-- IST_CUST_SP has its price (028 C_Rech). No customer rule here: the line keeps the price computed.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
