-- wfp_ADDON_SELECTED_IDS_DEL @pID_USER, @pID_ACL, @pID: clears the records that user @pID_USER of organisation @pID_ACL
-- selected for the custom report add-on @pID (026 R_CustAddon.FillAddOnSelIds, before it stores the new selection).
DELETE FROM ADDON_SELECTED_IDS WHERE ID_USERS = @pID_USER AND ID_ACL = @pID_ACL AND ID_ADDON = @pID
