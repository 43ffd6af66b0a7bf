-- midetor_BRIRIVO_LIEFERSCHEIN_ABGLEICH_HAB_ZUORDNEN @pIDs_LIEFERSCHEIN_KOPF, @pIDs_HAB_KOPF, @pID_USERS, @pID_ACL: the timber lists
-- (of those offered) suggested for each delivery note (F_BRIRIVO_Abgleich.RefreshData): a list is suggested for a note when one
-- of its entries is of an order (AUFTRAG_KOPF) that one of the note's lines is of. One row per note and list.
SELECT DISTINCT LD.ID_LIEFERSCHEIN AS ID_LIEFERSCHEIN, HAB.ID_HAB_KOPF AS ID_HAB_KOPF
FROM LIEFERSCHEIN_DETAIL LD
INNER JOIN HAB ON HAB.ID_AUFTRAG_KOPF = LD.ID_AUFTRAG_KOPF
WHERE LD.ID_LIEFERSCHEIN IN (SELECT ID FROM dbo.Split(@pIDs_LIEFERSCHEIN_KOPF))
  AND HAB.ID_HAB_KOPF IN (SELECT ID FROM dbo.Split(@pIDs_HAB_KOPF));
