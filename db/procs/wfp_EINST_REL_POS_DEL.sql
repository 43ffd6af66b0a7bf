-- wfp_EINST_REL_POS_DEL @ID: deletes a relation field's position setting (F_A_EINST_REL_POS through C_Delete.EINST_REL_POS).
DELETE FROM EINST_REL_POS WHERE ID = @ID;
