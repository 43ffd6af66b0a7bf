-- wfp_USERS_INS @pKURZ, @pID_ACL_ZENTRALE: a new user (F_BenutzerN's save of a new one), admitted, made today; returns
-- its ID (the form then writes the other columns).
INSERT INTO USERS (KURZ, ID_ACL_ZENTRALE, UNZULASSIG, ANGELT_AM) VALUES (@pKURZ, @pID_ACL_ZENTRALE, 0, GETDATE());
SELECT SCOPE_IDENTITY() AS ID;
