-- cust_wfp_FOERDER_LEISTUNG_TATIGKEIT_BUTTON_PRUEF @pIdFORDER_KOPF, @pIdFORDER_LEISTUNGSKALKULATION, @pIdFORDER_TATIGKEITSNACHWEIS,
-- @pIdFORDER_DOKUMENTE, @pIdUsers, @pTab, @pButton: a customer's own check before a button of the funding form acts
-- (a kind INFO/FEHLER/SICHER and its text). No customer check here: no row, the button acts.
SELECT CAST(NULL AS NVARCHAR(20)) AS MSG_TYPE, CAST(NULL AS NVARCHAR(255)) AS MSG_TEXT WHERE 1 = 0;
