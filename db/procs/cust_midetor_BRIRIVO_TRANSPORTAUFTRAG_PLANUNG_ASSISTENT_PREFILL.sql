-- cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PLANUNG_ASSISTENT_PREFILL @pID_USERS, @pID_ACL, @pIsAssistent, @pAssistentSource,
-- @pAssistentTyp, @DATA_...: a customer's own presets for a line the transport assistant made (ucGridTaAssitent.
-- CustomPrefillDatasource copies the columns of its first row that the line has). No customer presets here: no row, the
-- line stays as made.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
