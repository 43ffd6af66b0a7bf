-- wfp_BRIRIVO_LIEFERSCHEIN_DETAIL_DEL @pID: deletes one line of a delivery note with its free fields and billing rows;
-- timber entries reconciled with it are released (the note form's Löschen on its lines page,
-- ucBRIRIVO_ControlsLSCHDetail.DeleteData).
UPDATE HAB SET ID_LIEFERSCHEIN_DETAIL = NULL WHERE ID_LIEFERSCHEIN_DETAIL = @pID;
DELETE FROM LIEFERSCHEIN_DETAIL_FREE WHERE ID_LIEFERSCHEIN_DETAIL = @pID;
DELETE FROM LIEFERSCHEIN_RECH_DATA WHERE ID_LIEFERSCHEIN_DETAIL = @pID;
DELETE FROM LIEFERSCHEIN_DETAIL WHERE ID = @pID;
