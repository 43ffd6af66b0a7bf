-- midetor_BRIRIVO_JALVEVIA_PROJECT_INS @<the record kind's key: ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, ...>, @ProjectNumber, @Species,
-- ...: one line (project) of a logistics record's exchange record (021 C_JALVEVIABase.InsertJALVEVIA_DATA); the keys of the other
-- kinds are not bound and stay NULL.
INSERT INTO JALVEVIA_PROJECT (ID_JALVEVIA_TRANSPORT_ORDER, ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, ID_JALVEVIA_DELIVERY_CONFIRMATION, ID_JALVEVIA_SUPPLY_INFORMATION_NOTE, ID_JALVEVIA_ACCEPTANCE_NOTE, ID_JALVEVIA_SUPPLIER_DELIVERY_NOTE, ProjectNumber, GUID, Species, Assortment, CustomersContractNumber, Quantity, QuantityUnit, NumberOfLogs, Quality, Storage, StorageNumber, MeansOfTransportation, TransportMediumNumber)
VALUES (@ID_JALVEVIA_TRANSPORT_ORDER, @ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, @ID_JALVEVIA_DELIVERY_CONFIRMATION, @ID_JALVEVIA_SUPPLY_INFORMATION_NOTE, @ID_JALVEVIA_ACCEPTANCE_NOTE, @ID_JALVEVIA_SUPPLIER_DELIVERY_NOTE, @ProjectNumber, @GUID, @Species, @Assortment, @CustomersContractNumber, @Quantity, @QuantityUnit, @NumberOfLogs, @Quality, @Storage, @StorageNumber, @MeansOfTransportation, @TransportMediumNumber);
SELECT SCOPE_IDENTITY() AS ID;
