-- wfp_BRIRIVO_JALVEVIA_CONTRACT_DATA_SEL @pID_KOPF, @pTYP_XML, @pID_USERS, @pID_ACL, @pSTATUS_ID: the contract @pID_KOPF as the data
-- exchange would send it (the settings' default name for the option SQLspJALVEVIA_CONTRACT, which no caller in the program runs):
-- its ID and number.
SELECT ID, NUMMER FROM VERTRAG_KOPF WHERE ID = @pID_KOPF;
