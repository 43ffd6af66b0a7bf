-- wfp_OBRINO_PLAN_SORTIMENT_BEZEICHNUNG_UPD @pID_OBRINO_PLAN_SORTIMENT: names a measure's planned assortment line by its species and
-- grade short names (ucOBRINO_GridSortiment.SaveData, once for each line saved; the option SQLspOBRINO_PlanSortimentUpd may name
-- another procedure); returns nothing.
UPDATE OBRINO_PLAN_SORTIMENT
SET BEZEICHNUNG = LTRIM(ISNULL((SELECT KURZ FROM T_HOLZART WHERE T_HOLZART.ID = OBRINO_PLAN_SORTIMENT.ID_T_HOLZART), '') + ' '
    + ISNULL((SELECT KURZ FROM T_HOLZSORTE WHERE T_HOLZSORTE.ID = OBRINO_PLAN_SORTIMENT.ID_T_HOLZSORTE), ''))
WHERE ID = @pID_OBRINO_PLAN_SORTIMENT;
