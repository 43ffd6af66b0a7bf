-- wfp_RECH_ZAHLUNG_DEL @ID: deletes one payment of an invoice (028 C_Rech.deleteRechZahlung, each in its own transaction).
DELETE FROM RECH_ZAHLUNG WHERE ID = @ID;
