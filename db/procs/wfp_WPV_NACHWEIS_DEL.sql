-- wfp_WPV_NACHWEIS_DEL @ID, @ID_USERS: deletes a proof of work of a forest-care contract with its districts and forest
-- sites (017 F_Waldpflegevertrag's Löschen on its proof page).
DELETE FROM WPV_NACHWEIS_T_GEMARKUNG WHERE ID_WPV_NACHWEIS = @ID;
DELETE FROM WPV_NACHWEIS_T_QUASATOR WHERE ID_WPV_NACHWEIS = @ID;
DELETE FROM WPV_NACHWEIS WHERE ID = @ID;
