-- wfp_WPV_PLAN_MATERIAL_DEL @ID, @ID_USERS: deletes a material line of a planned measure (017 C_Delete.WPV_PLAN_MATERIAL,
-- F_WPV_Material's Löschen).
DELETE FROM WPV_PLAN_MATERIAL WHERE ID = @ID;
