-- wfp_RECH_WAREN_DEL @ID: deletes one goods line of an invoice (028 F_Rech_Waren, Löschen).
DELETE FROM RECH_WAREN WHERE ID = @ID;
