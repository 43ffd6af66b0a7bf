-- cust_midetor_OBRINO_DRUCK_PRUF @pID_KOPF, @pID_USERS, @pID_ACL, @pTYPE: a customer's own check before a measure is printed
-- (F_OBRINO_Massnahme.CustPrufungBeforePrint; rows of kind INFO/FEHLER/SICHER and text). No customer rules here: no rows, the
-- print goes on.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
