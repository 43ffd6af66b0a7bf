-- cust_midetor_ADR_FORDER_LEISTUNGSKALKULATION @pID_ADR: a customer's own recalculation of the actual quantities of an
-- address's subsidy calculation (017 ucAdrTabFoerderung, bbiCalcMengeIst; the tab reloads its grid after it). No
-- customer rule here: the quantities stay as they are entered.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
