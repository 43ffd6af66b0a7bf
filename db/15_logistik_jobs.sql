-- Logistics: what the transport assistant and planning (F_BRIRIVO_TA_Assistant, F_BRIRIVO_TA_Plan,
-- ucGridTaAssitent) read, each block naming its callers.
-- The means of transport offered first in the assistant's menu (F_BRIRIVO_TA_Assistant.ValueData_Transportmittel).
ALTER TABLE T_TRANSPORTMITTEL ADD STANDART BIT NULL DEFAULT 0
GO
-- The contract's pick-up storage place (its position, ADR_LAGERPLATZ.ID_GEO_POSITION, is in 15_adr_jobs.sql): where the transport assistant from contracts
-- (ucGridTaAssitent.FillFromVertrag) takes an order's position from when the contract has none of its own.
ALTER TABLE VERTRAG_KOPF ADD ID_ADR_LAGERPLATZ_ES INT NULL
GO
