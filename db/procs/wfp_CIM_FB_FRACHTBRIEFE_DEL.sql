-- wfp_CIM_FB_FRACHTBRIEFE_DEL @pID: an imported waybill removed with its parts and states (028 C_CIM.ImportCIM_Frachtbriefe,
-- when its file is refused before a note was made from it).
DELETE FROM CIM_STATUS WHERE ID_FB_FRACHTBRIEFE = @pID;
DELETE FROM FB_versandbhf WHERE ID_FB_frachtbriefe = @pID;
DELETE FROM FB_empfangsbhf WHERE ID_FB_frachtbriefe = @pID;
DELETE FROM FB_wagen WHERE ID_FB_frachtbriefe = @pID;
DELETE FROM FB_frachtbriefe WHERE ID = @pID;
