-- Seed data a first start needs: one organisation, one user to log in with (no password yet: the
-- login asks for a new one), and the option rows read at start-up. No licence key.
INSERT INTO ACL (KURZ, ACL, UNZULASSIG, ID_ACL_0) VALUES (N'ZENTRALE', N'Zentrale', 0, 1)
GO
INSERT INTO USERS (KURZ, NAME, UNZULASSIG, PASSWORD, PASSWORD_VERSION, LANGUAGE, LANGUAGE_CULTURE, ID_ACL_ZENTRALE)
VALUES (N'ADMIN', N'Administrator', 0, NULL, NULL, N'DE', N'de-DE', 1)
GO
INSERT INTO TSP_USERS_ACL (ID_USERS, ID_ACL) VALUES (1, 1)
GO
INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'CHECK_SETTINGS_ON_START', 0)
GO
