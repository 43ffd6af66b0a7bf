-- wfp_MASCHINENBUCH_DEL @ID: deletes a machine log entry (C_Delete.MASCHINENBUCH, the node's Löschen).
DELETE FROM MASCHINENBUCH WHERE ID = @ID;
