-- wfp_FBW_KOPF_SEL @pID_FBW_KOPF: the forest management plan @pID_FBW_KOPF as the head of its report (026
-- R_FBW_Betriebswerk, F_FBW_Betriebswerk's print; the stand's lists hang on its ID): its stored fields.
SELECT FBW_KOPF.*
FROM FBW_KOPF
WHERE FBW_KOPF.ID = @pID_FBW_KOPF
