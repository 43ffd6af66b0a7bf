-- wfp_AUFTRAG_DOKUMENTE_INS @pID_AUFTRAG_KOPF, @pDOKUMENT, @pID_USERS, @pDATUM: a document dropped on the work order (F_Auftrag's
-- documents page, which then writes the file's bytes); returns its ID.
INSERT INTO AUFTRAG_DOKUMENTE (ID_AUFTRAG_KOPF, DOKUMENT, ID_USERS, DATUM) VALUES (@pID_AUFTRAG_KOPF, @pDOKUMENT, @pID_USERS, @pDATUM);
SELECT SCOPE_IDENTITY() AS ID;
