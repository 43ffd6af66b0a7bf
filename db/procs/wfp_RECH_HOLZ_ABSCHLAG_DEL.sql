-- wfp_RECH_HOLZ_ABSCHLAG_DEL @pID_RECH_HOLZ_ABSCHLAG_KOPF: deletes the timber deduction lines of one deduction header of an
-- invoice (028 C_Rech, F_IZ_Ribb, F_Rech_Abschlag; the header itself goes with wfp_RECH_HOLZ_ABSCHLAG_KOPF_DEL).
DELETE FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = @pID_RECH_HOLZ_ABSCHLAG_KOPF;
