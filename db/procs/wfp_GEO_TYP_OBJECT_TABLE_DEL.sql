-- wfp_GEO_TYP_OBJECT_TABLE_DEL @ID: deletes a free object type's catalogue row with its fields, after C_Delete.GEO_TYP_OBJECT_TABLE
-- has dropped its table (the node OBJEKTTYPEN's Löschen).
DELETE FROM GEO_TYP_OBJECT_FIELD WHERE ID_GEO_TYP_OBJECT_TABLE = @ID;
DELETE FROM GEO_TYP_OBJECT_TABLE WHERE ID = @ID;
