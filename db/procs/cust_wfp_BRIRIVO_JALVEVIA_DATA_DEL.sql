-- cust_wfp_BRIRIVO_JALVEVIA_DATA_DEL @pID_USERS, @pID_ACL: the customer's clean-up of logistics exchange data at the login, when
-- the global settings' "JALVEVIA Daten beim Starten löschen" is set (028 C_DBmaintenance.Logistik_FhpdataDelete, which
-- discards the result). No customer rule here: nothing is deleted.
SELECT CAST(NULL AS INT) AS ID WHERE 1 = 0;
