-- wfp_WPV_NACHWEIS_INS @ID_WPV, @ID_USERS: a new proof of work of the forest-care contract @ID_WPV (017
-- F_Waldpflegevertrag's save on its proof page, which then writes its fields); returns its ID.
INSERT INTO WPV_NACHWEIS (ID_WPV_KOPF) VALUES (@ID_WPV);
SELECT SCOPE_IDENTITY() AS ID;
