-- wfp_MODELS_DEL @ID: deletes a saved model (017 C_Delete); wfp_ is this procedure's other name (midetor_MODELS_DEL).
DELETE FROM MODELS WHERE ID = @ID
