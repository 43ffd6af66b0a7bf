-- midetor_VERTRAG_KOPF_SEL @pIdVertragKopf: the contract's header with the long text of its address category
-- (the info panels of contracts and offers, the header edit).
SELECT VERTRAG_KOPF.*, T_KAT_ADRESS.LANG
FROM VERTRAG_KOPF
LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS
WHERE VERTRAG_KOPF.ID = @pIdVertragKopf;
