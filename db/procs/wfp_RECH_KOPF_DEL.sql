-- wfp_RECH_KOPF_DEL @pIdRechKopf, @pStorno: deletes an invoice with its positions, taxes, surcharges, cost lines, free
-- fields, payments and documents (C_Rech's delete). @pStorno = 1 (C_Rech.Storno): the cancelled invoice stays with its
-- positions and documents as the record of the cancellation; only its timber is released (RECH_HOLZ_HAB), so the
-- timber can be invoiced again.
DELETE FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = @pIdRechKopf;
DELETE FROM RECH_HOLZ WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_HOLZ_COLUMN_NAMES WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_WAREN WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_MWST WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_KLR WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_ZAHLUNG WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_KOPF_FREE WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_KOPF_DOKUMENTE WHERE ID_RECH_KOPF = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
DELETE FROM RECH_KOPF WHERE ID = @pIdRechKopf AND ISNULL(@pStorno, 0) = 0;
