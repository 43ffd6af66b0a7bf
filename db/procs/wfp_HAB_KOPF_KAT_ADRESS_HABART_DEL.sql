-- wfp_HAB_KOPF_KAT_ADRESS_HABART_DEL @ID: one assignment of an entry kind to an address category.
DELETE FROM HAB_KOPF_KAT_ADRESS_HABART WHERE ID = @ID;
