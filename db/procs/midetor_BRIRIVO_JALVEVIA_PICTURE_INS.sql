-- midetor_BRIRIVO_JALVEVIA_PICTURE_INS @ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE, @PictureName, @Picture: a picture added to a
-- delivery note (028 F_BRIRIVO_LSCH, tab Bilder: the note's exchange record for the upload is made first); it is kept with
-- that record's file and state, so that midetor_BRIRIVO_JALVEVIA_PICTURE_SEL lists it with the note. Its ID in the first cell.
INSERT INTO JALVEVIA_PICTURE (ID_JALVEVIA_FILE, ID_T_JALVEVIA_STATUS, PICTURE_NAME, PICTURE, DATUM)
SELECT N.ID_JALVEVIA_FILE, N.ID_T_JALVEVIA_STATUS, @PictureName, @Picture, GETDATE()
FROM JALVEVIA_TRANSPORT_DELIVERY_NOTE N WHERE N.ID = @ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE;
SELECT SCOPE_IDENTITY() AS ID;
