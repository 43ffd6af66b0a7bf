-- wfp_CIM_KOPF_DEL @pID: deletes a rail consignment note with its legs, marketing rows, free fields and states; its
-- delivery note lines are released (C_CIM.Delete checks first that no timber entry is reconciled with it).
DELETE FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU IN (SELECT ID FROM CIM_EVU WHERE ID_CIM_KOPF = @pID);
DELETE FROM CIM_EVU WHERE ID_CIM_KOPF = @pID;
DELETE FROM CIM_RECH_DATA WHERE ID_CIM_KOPF = @pID;
DELETE FROM CIM_KOPF_FREE WHERE ID_CIM_KOPF = @pID;
DELETE FROM CIM_STATUS WHERE ID_CIM_KOPF = @pID;
UPDATE LIEFERSCHEIN_DETAIL SET ID_CIM_KOPF = NULL WHERE ID_CIM_KOPF = @pID;
DELETE FROM CIM_KOPF WHERE ID = @pID;
