-- wfp_BELEGE_DEL @pIdBELEGE: one booked line of a receipt (c_belege.deleteBelege, F_Belege's line delete), inside the
-- caller's transaction.
DELETE FROM BELEGE WHERE ID = @pIdBELEGE;
