-- cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PRUF @pID_ID_TRANSPORTAUFTRAG, @pID_USERS, @pID_ACL: a customer's own check of a saved
-- transport order (a kind INFO/FEHLER/... and its text; C_BririvoTransport.CustPrufungOnSave). No customer check here: no
-- row, the save goes on.
SELECT CAST(NULL AS NVARCHAR(20)) AS TYP, CAST(NULL AS NVARCHAR(255)) AS TEXT WHERE 1 = 0;
