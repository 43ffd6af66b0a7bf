-- midetor_BRIRIVO_JALVEVIA_BILLINGINFORMATION_INS @<the record kind's key: ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE or
-- ID_JALVEVIA_ACCEPTANCE_NOTE>, @PositionNumber, @ArticleDescription, ...: one goods line of an exchange record (021
-- C_JALVEVIABase.InsertJALVEVIA_DATA); the other kind's key is not bound and stays NULL.
INSERT INTO JALVEVIA_BILLINGINFORMATION (ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, ID_JALVEVIA_ACCEPTANCE_NOTE, PositionNumber, ArticleDescription, Quantity, QuantityUnit, Preis, Verrechenbar, Adresse, Abrechnungskreis, ArtikelID, Freitext1, Freitext2, Freitext3, Freitext4, Freitext5, Freidatum1, Freidatum2, Freinum1, Freinum2, Freibit1, Freibit2, Freibit3, Freibit4)
VALUES (@ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, @ID_JALVEVIA_ACCEPTANCE_NOTE, @PositionNumber, @ArticleDescription, @Quantity, @QuantityUnit, @Preis, @Verrechenbar, @Adresse, @Abrechnungskreis, @ArtikelID, @Freitext1, @Freitext2, @Freitext3, @Freitext4, @Freitext5, @Freidatum1, @Freidatum2, @Freinum1, @Freinum2, @Freibit1, @Freibit2, @Freibit3, @Freibit4);
SELECT SCOPE_IDENTITY() AS ID;
