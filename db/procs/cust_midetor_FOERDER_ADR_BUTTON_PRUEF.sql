-- cust_midetor_FOERDER_ADR_BUTTON_PRUEF @pIdAdrFoerder, @pIdUsers, @pIdAdr, @pButton: a customer's own check before a button of
-- the address's subsidies tab acts (a kind INFO/FEHLER/SICHER and its text). No customer check here: no row, the button acts.
SELECT CAST(NULL AS NVARCHAR(20)) AS MSG_TYPE, CAST(NULL AS NVARCHAR(255)) AS MSG_TEXT WHERE 1 = 0;
