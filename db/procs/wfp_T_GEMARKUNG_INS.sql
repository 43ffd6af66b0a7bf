-- wfp_T_GEMARKUNG_INS @ID, @ID_ACL_ORG: a new cadastral district with its number and organisation (the form writes
-- its fields after).
INSERT INTO T_GEMARKUNG (ID, ID_ACL_ORG) VALUES (@ID, @ID_ACL_ORG);
