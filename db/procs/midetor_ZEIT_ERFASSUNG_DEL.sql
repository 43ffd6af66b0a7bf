-- midetor_ZEIT_ERFASSUNG_DEL @pID: deletes a time recording row.
DELETE FROM ZEIT_ERFASSUNG WHERE ID = @pID;
