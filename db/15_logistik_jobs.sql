-- Issue 24, logistics (further): what the transport assistant and planning (F_BRIRIVO_TA_Assistant, F_BRIRIVO_TA_Plan,
-- ucGridTaAssitent) read, each block naming its callers.
-- The means of transport offered first in the assistant's menu (F_BRIRIVO_TA_Assistant.ValueData_Transportmittel).
ALTER TABLE T_TRANSPORTMITTEL ADD STANDART BIT NULL
GO
