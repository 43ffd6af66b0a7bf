-- midetor_POSITION_UPD @VALUE_OBJECT, @ID: replaces the saved layout of row @ID (the grid help's, LanviVo C_Position).
UPDATE POSITION SET VALUE_OBJECT = @VALUE_OBJECT WHERE ID = @ID;
