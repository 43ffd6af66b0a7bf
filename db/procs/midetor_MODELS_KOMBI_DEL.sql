-- midetor_MODELS_KOMBI_DEL @ID: deletes a combined model.
DELETE FROM MODELS_KOMBI WHERE ID = @ID
