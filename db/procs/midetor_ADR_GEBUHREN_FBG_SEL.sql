-- midetor_ADR_GEBUHREN_FBG_SEL @ID_ADR: the address's fees (the fees tab's grid and fields).
SELECT ID, ID_ADR, NAME, KENNZEICHEN, WERT
FROM ADR_GEBUHREN_FBG
WHERE ID_ADR = @ID_ADR
ORDER BY NAME
