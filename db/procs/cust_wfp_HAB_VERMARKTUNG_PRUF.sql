-- cust_wfp_HAB_VERMARKTUNG_PRUF @pID_HAB_KOPF, @pID_HAB_LOS_KOPF, @pID_POLTER, @pID_HAB, @pID_USERS, @pID_ACL, @pHabTable: a
-- customer's own check before an entry's sale data or price calculation is opened (c_hab.CustHabVermarktungPrufung; a row of
-- kind and text). No customer rules here: no rows, the form opens.
SELECT NULL AS TYP, NULL AS TEXT WHERE 1 = 0;
