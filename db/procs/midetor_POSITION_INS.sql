-- midetor_POSITION_INS @ID_USERS, @NAME_OBJECT, @VALUE_OBJECT: stores a new saved layout of the user (the grid help's, LanviVo C_Position).
INSERT INTO POSITION (ID_USERS, NAME_OBJECT, VALUE_OBJECT) VALUES (@ID_USERS, @NAME_OBJECT, @VALUE_OBJECT);
