-- wfp_ANGEBOT_WAREN_DEL @pIdAngebotWaren: deletes one goods line of an offer (028 F_Rech_Waren on an offer, Löschen).
DELETE FROM ANGEBOT_WAREN WHERE ID = @pIdAngebotWaren;
