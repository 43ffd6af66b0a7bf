-- cust_wfp_ADR_BEARBEITEN_PRUF @pID_ADR, @pID_USERS, @pID_ACL, @pAdrTab: why the user may not edit (or delete) the
-- address, in the first cell; blank when he may. Here: another user holds the address's lock.
SELECT CASE WHEN EXISTS (SELECT 1 FROM LOCK_USERS WHERE LOCK_USERS.ID_ADR = @pID_ADR AND LOCK_USERS.ID_USERS <> @pID_USERS)
            THEN N'LOCK_USERS' ELSE N'' END AS GRUND;
