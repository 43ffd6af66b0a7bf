-- wfp_ADDON_SELECTED_IDS_DEL @pID_USER, @pID_ACL, @pID: clears the user's stored selection for a report add-on before the new
-- one is written (R_CustAddon.FillAddOnSelIds).
DELETE FROM ADDON_SELECTED_IDS WHERE ID_USERS = @pID_USER AND ID_ACL = @pID_ACL AND ID_ADDON = @pID;
