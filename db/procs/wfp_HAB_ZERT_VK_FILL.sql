-- wfp_HAB_ZERT_VK_FILL @pIDs_HAB_KOPF, @pIDs_LOS, @pIDs_POLTER, @pIDs_HAB, @pID_USERS, @pAktion: the entries @pIDs_HAB (a
-- comma list) are sold under the certificates they are bought under, with the same shares.
DELETE FROM HAB_ZERT_VK WHERE ID_HAB IN (SELECT ID FROM dbo.Split(@pIDs_HAB));
INSERT INTO HAB_ZERT_VK (ID_HAB, ID_ADR_ZERT, PROZENT, ID_USERS, DATUM)
SELECT ID_HAB, ID_ADR_ZERT, PROZENT, @pID_USERS, GETDATE()
FROM HAB_ZERT_EK
WHERE ID_HAB IN (SELECT ID FROM dbo.Split(@pIDs_HAB));
