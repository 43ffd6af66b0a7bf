-- midetor_MODELS_REL_SEL @ID_USER, @ID_ACL, @RELATION: the templates of a relation that the user may choose
-- (the user's own and the shared ones without a user), by name.
SELECT ID, NAME, MODEL, STANDART
FROM MODELS
WHERE RELATION = @RELATION AND (ID_USERS IS NULL OR ID_USERS = @ID_USER)
ORDER BY NAME
