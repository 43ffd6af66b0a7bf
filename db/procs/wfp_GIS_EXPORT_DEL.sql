-- wfp_GIS_EXPORT_DEL @ID_USERS: the user's earlier rows for the map export (F_A_T_GEMARKUNG, F_Waldpflegevertrag and
-- ucAdrTabGemarkung write the new ones after).
DELETE FROM GIS_EXPORT WHERE ID_USERS = @ID_USERS
