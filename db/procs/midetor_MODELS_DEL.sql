-- midetor_MODELS_DEL @ID: deletes a saved column model (017 F_ModelsDX, Löschen); midetor_ is this procedure's other
-- name (wfp_MODELS_DEL).
DELETE FROM MODELS WHERE ID = @ID
