-- midetor_BRIRIVO_ANNAHMESCHEIN_DETAIL_DEL @pID: deletes one line of an acceptance slip (the slip form's Löschen on its
-- lines page, ucBRIRIVO_ControlsANDetail.DeleteData).
DELETE FROM ANNAHMESCHEIN_DETAIL WHERE ID = @pID;
