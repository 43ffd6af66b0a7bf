-- wfp_TSP_JALVEVIA_HA_HS_ME_SEL: the import codes of wood kind/sort/unit/class and the lookups they stand for, in order.
SELECT ID, ORDNUNG, HA, HS, ME, GKL, ID_T_HOLZART, ID_T_HOLZSORTE, ID_T_ME, ID_T_GKL
FROM TSP_IMP_JALVEVIA_HA_HS_ME
ORDER BY ORDNUNG, ID
