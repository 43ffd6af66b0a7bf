-- cust_wfp_HAB_BUTTON_PRUEF @pID_HAB_KOPF, @pID_USERS, @pID_ACL, @pHabTable, @pID_HabTable, @pButton: a customer's own
-- check before a button of the timber entry acts (MSG_TYPE INFO/FEHLER/SICHER and its text). No customer check here:
-- no row, the button acts.
SELECT CAST(NULL AS NVARCHAR(20)) AS MSG_TYPE, CAST(NULL AS NVARCHAR(255)) AS MSG_TEXT WHERE 1 = 0;
