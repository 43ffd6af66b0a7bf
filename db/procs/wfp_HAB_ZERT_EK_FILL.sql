-- wfp_HAB_ZERT_EK_FILL @pIDs_HAB_KOPF, @pIDs_LOS, @pIDs_POLTER, @pIDs_HAB, @pID_USERS, @pAktion: the certificates each named entry
-- (by its list, lot, pile or own ID; comma lists, empty for none) is bought under (c_hab.Fill_HabZertifikateEK): the permitted
-- certificates of the addresses its timber data names in a category not invoiced outgoing, each once, with the certificate's share.
INSERT INTO HAB_ZERT_EK (ID_HAB, ID_ADR_ZERT, PROZENT, ID_USERS, DATUM)
SELECT DISTINCT HAB.ID, ADR_ZERT.ID, ADR_ZERT.PROZENT, @pID_USERS, GETDATE()
FROM HAB
INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID
INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 0
INNER JOIN ADR_ZERT ON ADR_ZERT.ID_ADR = HAB_RECH_DATA.ID_ADR AND ADR_ZERT.UNZULASSIG = 0
WHERE (HAB.ID IN (SELECT ID FROM dbo.Split(@pIDs_HAB)) OR HAB.ID_HAB_KOPF IN (SELECT ID FROM dbo.Split(@pIDs_HAB_KOPF))
       OR HAB.ID_LOS_KOPF IN (SELECT ID FROM dbo.Split(@pIDs_LOS)) OR HAB.ID_POLTER IN (SELECT ID FROM dbo.Split(@pIDs_POLTER)))
  AND NOT EXISTS (SELECT 1 FROM HAB_ZERT_EK Z WHERE Z.ID_HAB = HAB.ID AND Z.ID_ADR_ZERT = ADR_ZERT.ID);
