-- midetor_POSITION_DEL @ID: drops the user's saved layout of row @ID (the grid help's reset, LanviVo C_Position).
DELETE FROM POSITION WHERE ID = @ID
