-- midetor_AUFTRAG_JOURNAL_INS @pID_AUFTRAG_KOPF, @pTIME_FROM, @pID_USERS, @pDATUM: a new journal entry of the work order (F_Auftrag's
-- journal page, Neu; the form then writes its fields); returns its ID.
INSERT INTO AUFTRAG_JOURNAL (ID_AUFTRAG_KOPF, TIME_FROM, ID_USERS, DATUM) VALUES (@pID_AUFTRAG_KOPF, @pTIME_FROM, @pID_USERS, @pDATUM);
SELECT SCOPE_IDENTITY() AS ID;
