-- midetor_USERS_DEL @ID: deletes a user with the rows that belong to the user alone: organisations, tree nodes, layouts and
-- saved positions (F_BenutzerN.Delete, the node PERSRECHTE's Löschen).
DELETE FROM TSP_USERS_ACL WHERE ID_USERS = @ID;
DELETE FROM USERS_TREEVIEW WHERE ID_USERS = @ID;
DELETE FROM USERS_LAYOUT WHERE ID_USERS = @ID;
DELETE FROM POSITION WHERE ID_USERS = @ID;
DELETE FROM USERS WHERE ID = @ID;
