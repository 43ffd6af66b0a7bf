-- midetor_USERS_SEL @ID_USERS: the user with that ID, or every user when @ID_USERS is NULL (the settings' name of wfp_USERS_SEL).
SELECT USERS.*, USERS.ID AS ID_USERS
FROM USERS
WHERE (@ID_USERS IS NULL OR USERS.ID = @ID_USERS)
ORDER BY USERS.KURZ
