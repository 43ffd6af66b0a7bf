-- wfp_WPV_DOKUMENTE_DEL @ID, @ID_USERS: deletes a document of a forest-care contract (017 F_Waldpflegevertrag's documents page).
DELETE FROM WPV_DOKUMENTE WHERE ID = @ID;
