-- cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PLANUNG_ASSISTENT_PREFILL @pID_USERS, @pID_ACL, @pAssistentSource, @pAssistentTyp,
-- @DATA_...: a customer's own presets for a delivery confirmation line the planning assistant made (028 ucGridDCAssitent.
-- CustomPrefillDatasource copies the columns of its first row that the line has). No customer presets here: no row, the
-- line stays as made.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
