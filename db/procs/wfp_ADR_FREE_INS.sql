-- wfp_ADR_FREE_INS @ID_ADR: the empty free-fields row of a new address.
INSERT INTO ADR_FREE (ID_ADR) VALUES (@ID_ADR);
