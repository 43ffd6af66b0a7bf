-- Issues 22 and 24, what no earlier test covered (audit of session 13).
-- A delivery note's line keeps its organisation, as C_BririvoLieferschein's copy writes it into each copied line.
ALTER TABLE LIEFERSCHEIN_DETAIL ADD ID_ACL INT NULL
GO
