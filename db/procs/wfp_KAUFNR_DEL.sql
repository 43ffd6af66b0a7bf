-- wfp_KAUFNR_DEL @ID: deletes a purchase number (F_A_KAUFNUMMER through C_Delete.KAUFNUMMER).
DELETE FROM KAUFNR WHERE ID = @ID;
