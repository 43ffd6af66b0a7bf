-- wfp_WPV_PLAN_SORTIMENT_DEL @ID, @ID_USERS: deletes a sort of a planned measure (017 C_Delete.WPV_PLAN_SORTIMENT,
-- F_WPV_Sortiment's Löschen).
DELETE FROM WPV_PLAN_SORTIMENT WHERE ID = @ID;
