-- wfp_HOLZLAGER_DEL @pID: deletes a timber-yard pile with its free fields (C_HolzLager.Delete, the node's Löschen).
DELETE FROM HOLZLAGER_FREE WHERE ID_HOLZLAGER = @pID;
DELETE FROM HOLZLAGER WHERE ID = @pID;
