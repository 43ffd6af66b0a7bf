-- wfp_RECH_HOLZ_ABSCHLAG_KOPF_DEL @pID: deletes one timber deduction header of an invoice, after its lines
-- (wfp_RECH_HOLZ_ABSCHLAG_DEL).
DELETE FROM RECH_HOLZ_ABSCHLAG_KOPF WHERE ID = @pID;
