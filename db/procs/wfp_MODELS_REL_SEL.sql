-- wfp_MODELS_REL_SEL @ID_USER, @ID_ACL, @RELATION: the saved grid layouts of a form (RELATION), the user's own, those of
-- the organisation and the shared ones.
SELECT ID, NAME, MODEL, STANDART
FROM MODELS
WHERE RELATION = @RELATION
  AND (ID_USERS IS NULL OR ID_USERS = @ID_USER)
  AND (ID_ACL IS NULL OR ID_ACL = @ID_ACL)
ORDER BY NAME;
