-- wfp_TSP_PLZ_ORT_DEL @ID: deletes one row of TSP_PLZ_ORT (F_A_TSP_PLZ_ORT's Löschen through C_Delete.TSP_PLZ_ORT).
DELETE FROM TSP_PLZ_ORT WHERE ID = @ID;
