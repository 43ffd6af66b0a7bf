-- wfp_REP_ADR_GEBUHREN_FBG_SEL @ID_ADRs: a detail list of the address report (R_Adr02), joined to the address by ID_ADR.
-- Its table is not in the stand-in's schema (db/): a fresh database has no such rows.
SELECT CAST(NULL AS INT) AS ID_ADR WHERE 1 = 0
