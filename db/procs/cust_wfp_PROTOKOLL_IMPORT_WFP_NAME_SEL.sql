-- cust_wfp_PROTOKOLL_IMPORT_WFP_NAME_SEL @pNAME_ORIGINAL, @pID_USERS, @pID_ACL: a customer's own list name for an import file of
-- the WFP import (F_Main_Ribb's refresh of the import node, with the ini key StehendImport STGALLEN; a name
-- in the first cell renames the file and its list). No customer rules here: no rows, the file stays as it is.
SELECT NULL AS NAME WHERE 1 = 0;
