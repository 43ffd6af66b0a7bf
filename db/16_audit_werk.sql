-- Timber and logistics records: what the main window's copy, move, release and template items write.
-- A delivery note's line keeps its organisation, as C_BririvoLieferschein's copy writes it into each copied line.
ALTER TABLE LIEFERSCHEIN_DETAIL ADD ID_ACL INT NULL
GO
-- A forest-care contract's time of its last change below the header (017 F_Waldpflegevertrag writes it when it saves).
ALTER TABLE WPV_KOPF ADD DATUM_ANDERUNG_SUBDATA DATETIME NULL
GO
