-- wfp_ZEIT_KOMM_GEHEN_DEL @ID: deletes one clock-in/clock-out record.
DELETE FROM ZEIT_KOMM_GEHEN WHERE ID = @ID
