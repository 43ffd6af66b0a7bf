-- wfp_ADR_ARB_LOHN_UEBERZEIT_DEL @ID, @ID_USERS: deletes a row of ADR_ARB_LOHN_UEBERZEIT (the wage tab's detail dialog
-- F_Adr_Arb_Lohn_Daten).
DELETE FROM ADR_ARB_LOHN_UEBERZEIT WHERE ID = @ID;
