-- cust_midetor_BRIRIVO_JALVEVIA_MAIL_TO_SEL @pTABLE, @pID_KOPF: the recipients of a logistics record's exchange mail
-- (C_LogistikJALVEVIA_Comm.GetMailAdresses: ID_ADR, TechEmail, ID_JALVEVIA_FILE). A customer hook; here a wood-ready
-- notice goes to its customer's exchange mail address.
SELECT ADR.ID AS ID_ADR, ADR.TECH_EMAIL AS TechEmail, NULL AS ID_JALVEVIA_FILE
FROM BEREITSMELDUNG
INNER JOIN ADR ON ADR.ID = BEREITSMELDUNG.ID_ADR_KUNDE
WHERE @pTABLE = N'BEREITSMELDUNG' AND BEREITSMELDUNG.ID = @pID_KOPF AND ISNULL(ADR.TECH_EMAIL, N'') <> N'';
