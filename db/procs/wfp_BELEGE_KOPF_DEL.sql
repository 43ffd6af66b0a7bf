-- wfp_BELEGE_KOPF_DEL @pIdBELEGEKopf: a receipt with its booked lines, free fields, attachments and notes (c_belege.delete,
-- the receipts node's Löschen), inside the caller's transaction.
DELETE FROM BELEGE WHERE ID_BELEGE_KOPF = @pIdBELEGEKopf;
DELETE FROM BELEGE_KOPF_FREE WHERE ID_BELEGE_KOPF = @pIdBELEGEKopf;
DELETE FROM BELEGE_KOPF_ANHANGE WHERE ID_BELEGE_KOPF = @pIdBELEGEKopf;
DELETE FROM ALERT WHERE ID_BELEGE_KOPF = @pIdBELEGEKopf;
DELETE FROM BELEGE_KOPF WHERE ID = @pIdBELEGEKopf;
