-- wfp_EUDR_DATA_DEL @pID, @pTYP: one row of an EUDR statement with what hangs on it (C_EUDR.Delete_Produkt*, ucEUDR's save
-- of deleted rows; 021 C_EudrService's imported products): @pTYP 'DETAIL' a product's species, 'PRODUZENT' a producer with
-- its plots, 'PRODUKT' a product with its species, producers and their plots.
DELETE FROM EUDR_PRODUKT_PRODUZENT_GEOOBJEKT
WHERE (@pTYP = 'PRODUZENT' AND ID_EUDR_PRODUZENT = @pID)
   OR (@pTYP = 'PRODUKT' AND ID_EUDR_PRODUZENT IN (SELECT ID FROM EUDR_PRODUKT_PRODUZENT WHERE ID_EUDR_PRODUKT = @pID));
DELETE FROM EUDR_PRODUKT_PRODUZENT
WHERE (@pTYP = 'PRODUZENT' AND ID = @pID) OR (@pTYP = 'PRODUKT' AND ID_EUDR_PRODUKT = @pID);
DELETE FROM EUDR_PRODUKT_DETAIL
WHERE (@pTYP = 'DETAIL' AND ID = @pID) OR (@pTYP = 'PRODUKT' AND ID_EUDR_PRODUKT = @pID);
DELETE FROM EUDR_PRODUKT WHERE @pTYP = 'PRODUKT' AND ID = @pID;
