-- wfp_STEH_PROTOKOLL_DEL @ID: deletes one row of a standing-timber protocol (F_StehProtokol's delete).
DELETE FROM STEH_PROTOKOLL WHERE ID = @ID;
