-- cust_wfp_BRIRIVO_VERTRAG_DATA_SEL @pID_USERS, @pID_ACL, @pTYP, @pT_KAT_ADRESS_TYP: the contracts a transport assistant's
-- lines may name (ucGridTaAssitent.ValueData_Vertrag; a lookup: ID first, then the number). WALDB: the forest owners'
-- contracts (their category IST_WALDBESITZER), otherwise the others. No customer rules here.
SELECT VK.ID, VK.NUMMER
FROM VERTRAG_KOPF VK
LEFT JOIN T_KAT_ADRESS K ON K.ID = VK.ID_T_KAT_ADRESS
WHERE (@pT_KAT_ADRESS_TYP = N'WALDB' AND ISNULL(K.IST_WALDBESITZER, 0) = 1)
   OR (@pT_KAT_ADRESS_TYP <> N'WALDB' AND ISNULL(K.IST_WALDBESITZER, 0) = 0)
ORDER BY VK.NUMMER;
