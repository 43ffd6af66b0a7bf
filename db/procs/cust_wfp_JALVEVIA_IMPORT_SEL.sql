-- cust_wfp_JALVEVIA_IMPORT_SEL @pID_ACL, @JALVEVIA_TYPE: the timber lists an FHP file's deliveries can be added to (028
-- F_Import_JALVEVIA's list grid, matched by NAME; a row dragged onto a delivery gives its list and lot): the
-- organisation's lists with each lot, their counts and volumes. No customer rules here: the file's type picks nothing.
SELECT HK.ID AS ID_HAB_KOPF, L.ID AS ID_HAB_LOS_KOPF, HK.NAME, L.LOSNR, HK.DATUM_HAB,
       SUM(H.STK) AS STK, SUM(H.KUBATUR) AS KUBATUR
FROM HAB_KOPF HK
LEFT JOIN HAB_LOS_KOPF L ON L.ID_HAB_KOPF = HK.ID
LEFT JOIN HAB H ON H.ID_HAB_KOPF = HK.ID AND (H.ID_LOS_KOPF = L.ID OR L.ID IS NULL)
WHERE HK.ID_ACL = @pID_ACL
GROUP BY HK.ID, L.ID, HK.NAME, L.LOSNR, HK.DATUM_HAB
ORDER BY HK.NAME, L.LOSNR;
