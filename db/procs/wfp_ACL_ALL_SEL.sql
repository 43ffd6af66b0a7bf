-- wfp_ACL_ALL_SEL @ID_ACL: the organisation with that ID, or every one when @ID_ACL is NULL.
SELECT ACL.*
FROM ACL
WHERE (@ID_ACL IS NULL OR ACL.ID = @ID_ACL)
ORDER BY ACL.ACL
