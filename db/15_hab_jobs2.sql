-- Issue 22, timber lists (further): the NH booking of a list's entries (c_hab.OnNHholzBuchen_ItemClick, F_HAB_NHholz):
-- a species' NH species and its share in percent of the volume.
ALTER TABLE T_HOLZART ADD ID_T_HOLZART_NH INT NULL
GO
ALTER TABLE T_HOLZART ADD NH_ANTEIL INT NULL
GO
