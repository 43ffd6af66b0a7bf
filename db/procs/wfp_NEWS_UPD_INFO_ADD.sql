-- wfp_NEWS_UPD_INFO_ADD @pTITEL, @pTEXT, @pID_USERS, @pID_ACL: adds an information news item of the program to the news (the
-- global settings' save when the cancellation logic changes; the database maintenance's procedure errors).
INSERT INTO NEWS (ID_ACL, ID_USERS, DATUM, ID_USERS_ANDERUNG, DATUM_ANDERUNG, TITEL, TEXT, DATUM_VON, UNZULASSIG)
VALUES (@pID_ACL, @pID_USERS, GETDATE(), @pID_USERS, GETDATE(), @pTITEL, @pTEXT, GETDATE(), 0);
