-- midetor_POSITION_DEL @ID: deletes a user's saved grid layout (C_Position, when the layout is reset).
DELETE FROM POSITION WHERE ID = @ID;
