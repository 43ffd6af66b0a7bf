-- What issue 21's storage places tab of an address (017 ucAdrTabLagerplatz, C_Adr.RunAdrFormTab "Lager") writes that
-- no earlier file makes (its address, place and position columns are in 15_adr_jobs.sql): the place's country, its
-- state of use and who changed it when (the tab's save writes them after wfp_ADR_LAGER_INS).
ALTER TABLE ADR_LAGERPLATZ ADD ID_T_NATIONEN INT NULL
GO
ALTER TABLE ADR_LAGERPLATZ ADD UNZULASSIG BIT NOT NULL DEFAULT 0
GO
ALTER TABLE ADR_LAGERPLATZ ADD ID_USERS INT NULL
GO
ALTER TABLE ADR_LAGERPLATZ ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE ADR_LAGERPLATZ ADD DATUM DATETIME NULL
GO
ALTER TABLE ADR_LAGERPLATZ ADD DATUM_ANDERUNG DATETIME NULL
GO
-- The SRID that positions are stored in (the tab writes and reads its place's position in it): WGS84.
INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'STANDART_SRID', 4326)
GO
-- Who added and changed a timber-list mail recipient when (the address's mail recipients tab ucAdrTabFHPmail writes them).
ALTER TABLE ADR_FHPMAIL ADD ID_USERS INT NULL
GO
ALTER TABLE ADR_FHPMAIL ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE ADR_FHPMAIL ADD DATUM DATETIME NULL
GO
ALTER TABLE ADR_FHPMAIL ADD DATUM_ANDERUNG DATETIME NULL
GO
-- Who added and changed an address's fee when (the address's fees tab ucAdrTabGebuhren writes them after
-- midetor_ADR_GEBUHREN_FBG_INS).
ALTER TABLE ADR_GEBUHREN_FBG ADD ID_USERS INT NULL
GO
ALTER TABLE ADR_GEBUHREN_FBG ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE ADR_GEBUHREN_FBG ADD DATUM DATETIME NULL
GO
-- Who changed a forest site when (the address's forest sites tab ucAdrTabQuasator writes them on its save).
ALTER TABLE T_QUASATOR ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE T_QUASATOR ADD DATUM_ANDERUNG DATETIME NULL
GO
-- A cadastral district's short and long name (the districts tab's district choice ucAdrTabGemarkung.uchGemarkung lists them).
ALTER TABLE T_GEMARKUNG ADD GEM_KURZ NVARCHAR(50) NULL
GO
ALTER TABLE T_GEMARKUNG ADD GEM_LANG NVARCHAR(255) NULL
GO
-- Who linked a district to its owner and changed the share when (the districts tab's save writes them).
ALTER TABLE ADR_GEMARKUNGEN ADD ID_USERS INT NULL
GO
ALTER TABLE ADR_GEMARKUNGEN ADD DATUM DATETIME NULL
GO
ALTER TABLE ADR_GEMARKUNGEN ADD ID_USERS_ANDERUNG INT NULL
GO
ALTER TABLE ADR_GEMARKUNGEN ADD DATUM_ANDERUNG DATETIME NULL
GO
