-- wfp_VERTRAG_PREIS_DEL @pIdVertragPreise: deletes a price line of a contract with its settlement prices
-- (c_vertrag.deletePreise, the price panel's Löschen, inside its transaction).
DELETE FROM VERTRAG_ABRECH_PREIS WHERE ID_VERTRAG_PREIS = @pIdVertragPreise;
DELETE FROM VERTRAG_PREIS WHERE ID = @pIdVertragPreise;
