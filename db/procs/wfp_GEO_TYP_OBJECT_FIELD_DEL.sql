-- wfp_GEO_TYP_OBJECT_FIELD_DEL @ID: deletes a free object type's field row, after C_Delete.GEO_TYP_OBJECT_FIELD has dropped its
-- column (F_A_GEO_TYP_OBJECT).
DELETE FROM GEO_TYP_OBJECT_FIELD WHERE ID = @ID;
