-- cust_wfp_RECH_KOPF_COPY @pIdRechKopf_Source, @pIdRechKopf_Ziel: a customer's own additions to the copy of an invoice
-- (028 C_Rech, after the header and lines are copied). No customer rule here: the copy stays as made.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
