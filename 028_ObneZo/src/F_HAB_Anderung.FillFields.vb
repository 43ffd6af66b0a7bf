' Collects the fields this form can change into arlFields, one four-element Object array per
' field, walking the tab pages in a fixed order from the header through lot and Polter to the stem
' data. Single controls are skipped when locked, but every row of gvVermZuord and gvDef_Stamm is
' added, so the list length follows the grids' RowCount at call time. Each section caption is read
' from its tab page's Text when the method runs. The key comes either from a literal or from
' GetGenID. The method also sets ValueLock on uchErfassungsart and uchKlst, which lasts after it
' returns, and the status columns follow whatever BolFreigabenLos and BolGesperrtLos hold at that
' moment.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraPrinting.Export.Pdf
Imports WfpNGgen.C_Gen
Imports WfpNGgen
Imports WfpCommGl.C_Enum_Gl
Imports CalbeTra
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Appends one Object array per editable field: the control (or a grid DataRow, or a MyList),
    ''' the section caption, the target column as "TABLE.COLUMN", and an integer sort key. Entries
    ''' are only appended, never cleared here, so arlFields has to be empty beforehand or every
    ''' field appears twice.
    ''' </summary>
    Private Sub FillFields()

        'Kopf
        If bciFreigabenKopf.Enabled Then arlFields.Add(New Object() {bciFreigabenKopf, "Freigaben/Gesperrt/Abgeschlossen", If(Not BolFreigabenLos, "HAB_KOPF_DEF.DATUM_FREIGABE", "HAB_LOS_KOPF.DATUM_FREIGABE"), If(Not BolFreigabenLos, 6, 114)})
        ' Like the release date on the line above, the flag moves the column to HAB_LOS_KOPF and
        ' the key from 7 to 116. Release and lock switch independently, so one can target the lot
        ' while the other targets the header.
        If bciGesperrtKopf.Enabled Then arlFields.Add(New Object() {bciGesperrtKopf, "Freigaben/Gesperrt/Abgeschlossen", If(Not BolGesperrtLos, "HAB_KOPF_DEF.DATUM_GESPERRT", "HAB_LOS_KOPF.DATUM_GESPERRT"), If(Not BolGesperrtLos, 7, 116)})
        ' Closing has no lot variant: it always targets HAB_KOPF_DEF with key 41.
        If bciAbgeschlossen.Enabled Then arlFields.Add(New Object() {bciAbgeschlossen, "Freigaben/Gesperrt/Abgeschlossen", "HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN", 41})

        ' A control whose ValueLock is set is not offered at all. Where the key comes from
        ' GetGenID, it is looked up by module and column instead of being written as a literal.
        If Not uctName.ValueLock Then arlFields.Add(New Object() {uctName, xtpKopf.Text, "HAB_KOPF.NAME", GetGenID("HAB", "HAB_KOPF.NAME")})
        ' Both header dates take their keys from GetGenID, so where they fall in key order among
        ' the literal keys 3 to 23 depends only on what that lookup returns for each column
        ' string.
        If Not ucdDU.ValueLock Then arlFields.Add(New Object() {ucdDU, xtpKopf.Text, "HAB_KOPF.DATUM_DU", GetGenID("HAB", "HAB_KOPF.DATUM_DU")})
        If Not ucdHab.ValueLock Then arlFields.Add(New Object() {ucdHab, xtpKopf.Text, "HAB_KOPF.DATUM_HAB", GetGenID("HAB", "HAB_KOPF.DATUM_HAB")})
        ' From here most header keys are literals, even though ID_T_FWJ sits in HAB_KOPF next to
        ' NAME, whose key is looked up.
        If Not uchFWJ.ValueLock Then arlFields.Add(New Object() {uchFWJ, xtpKopf.Text, "HAB_KOPF.ID_T_FWJ", 13})
        If Not ucrBemerkungIntern.ValueLock Then arlFields.Add(New Object() {ucrBemerkungIntern, xtpKopf.Text, "HAB_KOPF.BEMERKUNG_INTERN", 28})
        ' ID_ACL gets key 3, the lowest literal in this method, so a sort by key puts it ahead of
        ' the release date (6) and the lock date (7).
        If Not uchACL.ValueLock Then arlFields.Add(New Object() {uchACL, xtpKopf.Text, "HAB_KOPF.ID_ACL", 3})
        ' The caption groups entries by tab and the column string groups them by table, and the
        ' two need not match: this field sits on the header tab but targets HAB_KOPF_DEF rather
        ' than HAB_KOPF.
        If Not uchWaldbesitzer.ValueLock Then arlFields.Add(New Object() {uchWaldbesitzer, xtpKopf.Text, "HAB_KOPF_DEF.ID_ADR_WB", 14})
        If Not ucrBemerkung.ValueLock Then arlFields.Add(New Object() {ucrBemerkung, xtpKopf.Text, "HAB_KOPF_DEF.BEMERKUNG", GetGenID("HAB", "HAB_KOPF_DEF.BEMERKUNG")})
        ' The six lookups from Zugangsart to Abfuhr take the consecutive keys 15 to 20, while
        ' their lot counterparts further down use the odd keys 97 to 107, so a header column and
        ' its lot twin never share a key.
        If Not uchZugangsart.ValueLock Then arlFields.Add(New Object() {uchZugangsart, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_ZUGANGSART", 15})
        If Not uchLieferartVk.ValueLock Then arlFields.Add(New Object() {uchLieferartVk, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_LIEFERART_VK", 16})
        If Not uchLieferartEk.ValueLock Then arlFields.Add(New Object() {uchLieferartEk, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_LIEFERART_EK", 17})
        If Not uchEinschlagsart.ValueLock Then arlFields.Add(New Object() {uchEinschlagsart, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_EINSCHLAGSART", 18})
        If Not uchRueckeart.ValueLock Then arlFields.Add(New Object() {uchRueckeart, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_RUECKEART", 19})
        If Not uchAbfuhr.ValueLock Then arlFields.Add(New Object() {uchAbfuhr, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_ABFUHR", 20})
        ' The storage place is another looked-up key, so it need not sort between Abfuhr (20) and
        ' Projekt (22).
        If Not uctLagerort.ValueLock Then arlFields.Add(New Object() {uctLagerort, xtpKopf.Text, "HAB_KOPF_DEF.LAGERORT", GetGenID("HAB", "HAB_KOPF_DEF.LAGERORT")})
        ' The header project lives in HAB_KOPF_DEF. The lot project (HAB_LOS_KOPF) and the stem
        ' project (HAB.ID_T_KLR_PROJEKT) are separate entries with their own columns and keys.
        If Not uchProjekt.ValueLock Then arlFields.Add(New Object() {uchProjekt, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_PROJEKT", 22})
        If Not uchObjekt.ValueLock Then arlFields.Add(New Object() {uchObjekt, xtpKopf.Text, "HAB_KOPF_DEF.ID_T_OBJEKT", 23})
        ' The header has six entries whose keys come from GetGenID; the lot section repeats this
        ' for LAGERORT and ABFRACHTUNGS_ORT, but the stem's ABFRACHTUNGS_ORT uses the literal 388.
        If Not uctAbfOrtName.ValueLock Then arlFields.Add(New Object() {uctAbfOrtName, xtpKopf.Text, "HAB_KOPF_DEF.ABFRACHTUNGS_ORT", GetGenID("HAB", "HAB_KOPF_DEF.ABFRACHTUNGS_ORT")})

        'Kopf - Freitext
        If Not uchRelTable1.ValueLock Then arlFields.Add(New Object() {uchRelTable1, xtpKopfFrei.Text, "HAB_KOPF_DEF.ID_T_RELTABLE1", 130})
        ' The free fields take xtpKopfFrei's caption, so they form a section apart from xtpKopf
        ' even though they all target HAB_KOPF_DEF like much of the header tab.
        If Not uchRelTable2.ValueLock Then arlFields.Add(New Object() {uchRelTable2, xtpKopfFrei.Text, "HAB_KOPF_DEF.ID_T_RELTABLE2", 131})
        If Not uchRelTable3.ValueLock Then arlFields.Add(New Object() {uchRelTable3, xtpKopfFrei.Text, "HAB_KOPF_DEF.ID_T_RELTABLE3", 132})
        If Not uchRelTable4.ValueLock Then arlFields.Add(New Object() {uchRelTable4, xtpKopfFrei.Text, "HAB_KOPF_DEF.ID_T_RELTABLE4", 133})
        If Not uchRelTable5.ValueLock Then arlFields.Add(New Object() {uchRelTable5, xtpKopfFrei.Text, "HAB_KOPF_DEF.ID_T_RELTABLE5", 134})
        ' The five relation lookups take 130 to 134 and the free dates carry on at 135 with no
        ' gap, so in key order each group follows the one before it, numbered 1 to 5.
        If Not ucdFreiDatum1.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum1, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIDATUM1", 135})
        If Not ucdFreiDatum2.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum2, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIDATUM2", 136})
        If Not ucdFreiDatum3.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum3, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIDATUM3", 137})
        If Not ucdFreiDatum4.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum4, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIDATUM4", 138})
        If Not ucdFreiDatum5.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum5, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIDATUM5", 139})
        ' Free texts take 140 to 144, directly after the free dates.
        If Not uctFreiText1.ValueLock Then arlFields.Add(New Object() {uctFreiText1, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREITEXT1", 140})
        If Not uctFreiText2.ValueLock Then arlFields.Add(New Object() {uctFreiText2, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREITEXT2", 141})
        If Not uctFreiText3.ValueLock Then arlFields.Add(New Object() {uctFreiText3, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREITEXT3", 142})
        If Not uctFreiText4.ValueLock Then arlFields.Add(New Object() {uctFreiText4, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREITEXT4", 143})
        If Not uctFreiText5.ValueLock Then arlFields.Add(New Object() {uctFreiText5, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREITEXT5", 144})
        ' Free numbers take 145 to 149, the last contiguous header free-field keys before the jump
        ' to the free bits.
        If Not ucnFreiNum1.ValueLock Then arlFields.Add(New Object() {ucnFreiNum1, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREINUM1", 145})
        If Not ucnFreiNum2.ValueLock Then arlFields.Add(New Object() {ucnFreiNum2, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREINUM2", 146})
        If Not ucnFreiNum3.ValueLock Then arlFields.Add(New Object() {ucnFreiNum3, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREINUM3", 147})
        If Not ucnFreiNum4.ValueLock Then arlFields.Add(New Object() {ucnFreiNum4, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREINUM4", 148})
        If Not ucnFreiNum5.ValueLock Then arlFields.Add(New Object() {ucnFreiNum5, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREINUM5", 149})
        ' The free bits are keyed 371-375, not right after 149, so sorting by key does not place
        ' them next to the other header free fields.
        If Not uccFreiBit1.ValueLock Then arlFields.Add(New Object() {uccFreiBit1, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIBIT1", 371})
        ' The header bits end at 375, the lot bits take 376 to 380 and the stem bits 381 to 385,
        ' so sorting by key puts all fifteen free bits together across the three sections.
        If Not uccFreiBit2.ValueLock Then arlFields.Add(New Object() {uccFreiBit2, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIBIT2", 372})
        If Not uccFreiBit3.ValueLock Then arlFields.Add(New Object() {uccFreiBit3, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIBIT3", 373})
        If Not uccFreiBit4.ValueLock Then arlFields.Add(New Object() {uccFreiBit4, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIBIT4", 374})
        If Not uccFreiBit5.ValueLock Then arlFields.Add(New Object() {uccFreiBit5, xtpKopfFrei.Text, "HAB_KOPF_DEF.FREIBIT5", 375})

        'Vermarktungszuordnung
        For i As Integer = 0 To gvVermZuord.RowCount - 1
            ' Every grid row is added, with no lock check. The column is only the table prefix
            ' ending in ".". The key counts down from 999999: row 0 gets 999999, row 3 gets
            ' 999996.
            arlFields.Add(New Object() {gvVermZuord.GetDataRow(i), xtpVermZuord.Text, "HAB_KOPF_KAT_ADRESS_HABART.", 999999 - i})
        Next

        'Los
        If Not uctLosNr.ValueLock Then arlFields.Add(New Object() {uctLosNr, xtpLos.Text, "HAB_LOS_KOPF.LOSNR", 90})
        ' Keys in the lot section do not follow the listing order (90, 210, 92, 260), so sorting
        ' by key reorders these fields.
        If Not ucdLos.ValueLock Then arlFields.Add(New Object() {ucdLos, xtpLos.Text, "HAB_LOS_KOPF.DATUM_LOS", 210})
        ' The lot owner's key 92 sorts between the lot number (90) and the first lot lookup (97),
        ' although the lot date (210) is added before it.
        If Not uchWaldbesitzerLos.ValueLock Then arlFields.Add(New Object() {uchWaldbesitzerLos, xtpLos.Text, "HAB_LOS_KOPF.ID_ADR_WB", 92})
        If Not ucrBemerkungLos.ValueLock Then arlFields.Add(New Object() {ucrBemerkungLos, xtpLos.Text, "HAB_LOS_KOPF.BEMERKUNG", 260})
        ' The lot lookups step by two, from 97 to 107, so the even keys between them take no entry
        ' from this block.
        If Not uchZugangsartLos.ValueLock Then arlFields.Add(New Object() {uchZugangsartLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_ZUGANGSART", 97})
        If Not uchLieferartVkLos.ValueLock Then arlFields.Add(New Object() {uchLieferartVkLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_LIEFERART_VK", 99})
        If Not uchLieferartEkLos.ValueLock Then arlFields.Add(New Object() {uchLieferartEkLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_LIEFERART_EK", 101})
        If Not uchEinschlagsartLos.ValueLock Then arlFields.Add(New Object() {uchEinschlagsartLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_EINSCHLAGSART", 103})
        If Not uchRueckeartLos.ValueLock Then arlFields.Add(New Object() {uchRueckeartLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_RUECKEART", 105})
        If Not uchAbfuhrLos.ValueLock Then arlFields.Add(New Object() {uchAbfuhrLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_ABFUHR", 107})
        ' Like its header twin, the lot storage place takes its key from GetGenID with the
        ' HAB_LOS_KOPF column string, so the two lookups can return different keys.
        If Not uctLagerortLos.ValueLock Then arlFields.Add(New Object() {uctLagerortLos, xtpLos.Text, "HAB_LOS_KOPF.LAGERORT", GetGenID("HAB", "HAB_LOS_KOPF.LAGERORT")})
        ' Project and object keep the step of two with 110 and 112.
        If Not uchProjektLos.ValueLock Then arlFields.Add(New Object() {uchProjektLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_PROJEKT", 110})
        If Not uchObjektLos.ValueLock Then arlFields.Add(New Object() {uchObjektLos, xtpLos.Text, "HAB_LOS_KOPF.ID_T_OBJEKT", 112})
        ' The lot freight location is the last lot entry whose key comes from GetGenID.
        If Not uctAbfOrtNameLos.ValueLock Then arlFields.Add(New Object() {uctAbfOrtNameLos, xtpLos.Text, "HAB_LOS_KOPF.ABFRACHTUNGS_ORT", GetGenID("HAB", "HAB_LOS_KOPF.ABFRACHTUNGS_ORT")})

        'Los - Freitext
        If Not uchRelTable1Los.ValueLock Then arlFields.Add(New Object() {uchRelTable1Los, xtpLosFrei.Text, "HAB_LOS_KOPF.ID_T_RELTABLE1", 160})
        ' The lot relation lookups step by two, 160 to 168, while the lot free dates, texts and
        ' numbers that follow are consecutive from 170 to 184.
        If Not uchRelTable2Los.ValueLock Then arlFields.Add(New Object() {uchRelTable2Los, xtpLosFrei.Text, "HAB_LOS_KOPF.ID_T_RELTABLE2", 162})
        If Not uchRelTable3Los.ValueLock Then arlFields.Add(New Object() {uchRelTable3Los, xtpLosFrei.Text, "HAB_LOS_KOPF.ID_T_RELTABLE3", 164})
        If Not uchRelTable4Los.ValueLock Then arlFields.Add(New Object() {uchRelTable4Los, xtpLosFrei.Text, "HAB_LOS_KOPF.ID_T_RELTABLE4", 166})
        If Not uchRelTable5Los.ValueLock Then arlFields.Add(New Object() {uchRelTable5Los, xtpLosFrei.Text, "HAB_LOS_KOPF.ID_T_RELTABLE5", 168})
        ' Free dates take 170 to 174, directly after the last relation key 168 plus one gap key.
        If Not ucdFreiDatum1Los.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum1Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIDATUM1", 170})
        If Not ucdFreiDatum2Los.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum2Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIDATUM2", 171})
        If Not ucdFreiDatum3Los.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum3Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIDATUM3", 172})
        If Not ucdFreiDatum4Los.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum4Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIDATUM4", 173})
        If Not ucdFreiDatum5Los.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum5Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIDATUM5", 174})
        ' Free texts take 175 to 179.
        If Not uctFreiText1Los.ValueLock Then arlFields.Add(New Object() {uctFreiText1Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREITEXT1", 175})
        If Not uctFreiText2Los.ValueLock Then arlFields.Add(New Object() {uctFreiText2Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREITEXT2", 176})
        If Not uctFreiText3Los.ValueLock Then arlFields.Add(New Object() {uctFreiText3Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREITEXT3", 177})
        If Not uctFreiText4Los.ValueLock Then arlFields.Add(New Object() {uctFreiText4Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREITEXT4", 178})
        If Not uctFreiText5Los.ValueLock Then arlFields.Add(New Object() {uctFreiText5Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREITEXT5", 179})
        ' Free numbers take 180 to 184.
        If Not ucnFreiNum1Los.ValueLock Then arlFields.Add(New Object() {ucnFreiNum1Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREINUM1", 180})
        If Not ucnFreiNum2Los.ValueLock Then arlFields.Add(New Object() {ucnFreiNum2Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREINUM2", 181})
        If Not ucnFreiNum3Los.ValueLock Then arlFields.Add(New Object() {ucnFreiNum3Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREINUM3", 182})
        If Not ucnFreiNum4Los.ValueLock Then arlFields.Add(New Object() {ucnFreiNum4Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREINUM4", 183})
        If Not ucnFreiNum5Los.ValueLock Then arlFields.Add(New Object() {ucnFreiNum5Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREINUM5", 184})
        ' These bits continue straight on from the header's 375, with keys 376 to 380.
        If Not uccFreiBit1Los.ValueLock Then arlFields.Add(New Object() {uccFreiBit1Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIBIT1", 376})
        If Not uccFreiBit2Los.ValueLock Then arlFields.Add(New Object() {uccFreiBit2Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIBIT2", 377})
        If Not uccFreiBit3Los.ValueLock Then arlFields.Add(New Object() {uccFreiBit3Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIBIT3", 378})
        If Not uccFreiBit4Los.ValueLock Then arlFields.Add(New Object() {uccFreiBit4Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIBIT4", 379})
        If Not uccFreiBit5Los.ValueLock Then arlFields.Add(New Object() {uccFreiBit5Los, xtpLosFrei.Text, "HAB_LOS_KOPF.FREIBIT5", 380})

        'Polter
        If Not uctNummerPol.ValueLock Then arlFields.Add(New Object() {uctNummerPol, xtpPolter.Text, "POLTER.NUMMER", 120})
        ' The Polter date (211) sits between the lot date (210) and the storage place (212), so
        ' key order puts the three next to each other even though they belong to different
        ' sections.
        If Not ucdPolter.ValueLock Then arlFields.Add(New Object() {ucdPolter, xtpPolter.Text, "POLTER.DATUM_POLTER", 211})
        ' The storage place uses a rich-text control like the other remark fields, yet it is gated
        ' by ValueLock like the plain editors.
        If Not ucrLagerPlatz.ValueLock Then arlFields.Add(New Object() {ucrLagerPlatz, xtpPolter.Text, "POLTER.LAGERPLATZ", 212})
        ' Latitude and longitude are two entries on the same POS column. Their column string has a
        ' third part, so splitting it at "." gives three parts here instead of two.
        If Not uctGeoPositionLat.ValueLock Then arlFields.Add(New Object() {uctGeoPositionLat, xtpPolter.Text, "GEO_POS_POLTER.POS.Lat", 121})
        ' Longitude takes 122, right after latitude's 121, so the pair stays adjacent in key
        ' order.
        If Not uctGeoPositionLong.ValueLock Then arlFields.Add(New Object() {uctGeoPositionLong, xtpPolter.Text, "GEO_POS_POLTER.POS.Long", 122})
        ' The Polter keys fall into two bands: number, position, status and remark in 120 to 125,
        ' and date, storage place, road condition and wood protection at 211, 212, 300 and 302.
        If Not uchAbfuhrstatus.ValueLock Then arlFields.Add(New Object() {uchAbfuhrstatus, xtpPolter.Text, "POLTER.ID_T_ABFUHRSTATUS", 123})
        ' Road condition (300) and wood protection (302) sort after every other Polter entry,
        ' including the storage place at 212.
        If Not uchWegeZustand.ValueLock Then arlFields.Add(New Object() {uchWegeZustand, xtpPolter.Text, "POLTER.ID_T_WEGEZUSTAND", 300})
        If Not uccHolzschutz.ValueLock Then arlFields.Add(New Object() {uccHolzschutz, xtpPolter.Text, "POLTER.IST_HOLZSCHUTZ", 302})
        ' The remark is added last in this section but its key 125 sorts it ahead of the date
        ' (211).
        If Not ucRTFBemerkungPol.ValueLock Then arlFields.Add(New Object() {ucRTFBemerkungPol, xtpPolter.Text, "POLTER.BEMERKUNG", 125})

        'Polter-Freitext
        If Not uccFreiCheck1Polter.ValueLock Then arlFields.Add(New Object() {uccFreiCheck1Polter, xtpPolterFree.Text, "POLTER_FREE.FREICHECK1", 470})
        ' These entries target POLTER_FREE, a table separate from POLTER, and carry
        ' xtpPolterFree's caption, so they form a section apart from the Polter fields above.
        If Not uccFreiCheck2Polter.ValueLock Then arlFields.Add(New Object() {uccFreiCheck2Polter, xtpPolterFree.Text, "POLTER_FREE.FREICHECK2", 471})
        If Not uccFreiCheck3Polter.ValueLock Then arlFields.Add(New Object() {uccFreiCheck3Polter, xtpPolterFree.Text, "POLTER_FREE.FREICHECK3", 472})
        ' The dates (461-463) sort ahead of the checks (470-472), even though the checks are added
        ' first.
        If Not ucdFreiDatum1Polter.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum1Polter, xtpPolterFree.Text, "POLTER_FREE.FREIDATUM1", 461})
        ' Dates 461 to 463, texts 464 to 466 and numbers 467 to 469 are consecutive, so these nine
        ' fields keep their listing order when sorted.
        If Not ucdFreiDatum2Polter.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum2Polter, xtpPolterFree.Text, "POLTER_FREE.FREIDATUM2", 462})
        If Not ucdFreiDatum3Polter.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum3Polter, xtpPolterFree.Text, "POLTER_FREE.FREIDATUM3", 463})
        ' Free texts continue at 464 directly after the last free date.
        If Not uctFreiText1Polter.ValueLock Then arlFields.Add(New Object() {uctFreiText1Polter, xtpPolterFree.Text, "POLTER_FREE.FREITEXT1", 464})
        If Not uctFreiText2Polter.ValueLock Then arlFields.Add(New Object() {uctFreiText2Polter, xtpPolterFree.Text, "POLTER_FREE.FREITEXT2", 465})
        If Not uctFreiText3Polter.ValueLock Then arlFields.Add(New Object() {uctFreiText3Polter, xtpPolterFree.Text, "POLTER_FREE.FREITEXT3", 466})
        ' Free numbers take 467 to 469, ending just before the first free check at 470.
        If Not ucnFreiNum1Polter.ValueLock Then arlFields.Add(New Object() {ucnFreiNum1Polter, xtpPolterFree.Text, "POLTER_FREE.FREINUM1", 467})
        If Not ucnFreiNum2Polter.ValueLock Then arlFields.Add(New Object() {ucnFreiNum2Polter, xtpPolterFree.Text, "POLTER_FREE.FREINUM2", 468})
        If Not ucnFreiNum3Polter.ValueLock Then arlFields.Add(New Object() {ucnFreiNum3Polter, xtpPolterFree.Text, "POLTER_FREE.FREINUM3", 469})
        ' The relation lookups step by three, 473, 476 and 479, following the checks at 470 to
        ' 472.
        If Not uchRelTable1Polter.ValueLock Then arlFields.Add(New Object() {uchRelTable1Polter, xtpPolterFree.Text, "POLTER_FREE.ID_T_RELTABLE1", 473})
        If Not uchRelTable2Polter.ValueLock Then arlFields.Add(New Object() {uchRelTable2Polter, xtpPolterFree.Text, "POLTER_FREE.ID_T_RELTABLE2", 476})
        If Not uchRelTable3Polter.ValueLock Then arlFields.Add(New Object() {uchRelTable3Polter, xtpPolterFree.Text, "POLTER_FREE.ID_T_RELTABLE3", 479})

        'Haubarkeit
        If Not uchHabart.ValueLock Then arlFields.Add(New Object() {uchHabart, xtpHab.Text, "HAB.ID_T_HABART", 155})

        ' This sets the lock on the form's control itself rather than just skipping an entry.
        ' uchErfassungsart gets no entry and stays locked after this method returns.
        uchErfassungsart.ValueLock = True
        ' The capture group key 213 follows the Polter storage place (212), so it sorts away from
        ' the other stem fields, which mostly lie between 40 and 86.
        If Not uctErfassungsgruppe.ValueLock Then arlFields.Add(New Object() {uctErfassungsgruppe, xtpHab.Text, "HAB.ERFASSUNGSART_GR", 213})
        ' The links to the lot header (49) and the Polter (56) carry low keys that sort them among
        ' the header's literal keys.
        If Not uchLosKopf.ValueLock Then arlFields.Add(New Object() {uchLosKopf, xtpHab.Text, "HAB.ID_LOS_KOPF", 49})
        If Not uchPolter.ValueLock Then arlFields.Add(New Object() {uchPolter, xtpHab.Text, "HAB.ID_POLTER", 56})
        ' The stem number takes 40, one below the close date's 41, so a sort by key puts it ahead
        ' of the other stem fields.
        If Not ucnStammNr.ValueLock Then arlFields.Add(New Object() {ucnStammNr, xtpHab.Text, "HAB.NUMMER", 40})
        ' Colour takes 54, between the lot link (49) and the Polter link (56).
        If Not uchFarbe.ValueLock Then arlFields.Add(New Object() {uchFarbe, xtpHab.Text, "HAB.ID_T_FARBE", 54})

        ' The same applies to uchKlst: it is locked on the form and gets no entry.
        uchKlst.ValueLock = True
        ' Wood type is added before wood species but its key 59 is above species' 57, so sorting
        ' by key swaps the two.
        If Not uchHolzsorte.ValueLock Then arlFields.Add(New Object() {uchHolzsorte, xtpHab.Text, "HAB.ID_T_HOLZSORTE", 59})
        If Not uchHolzart.ValueLock Then arlFields.Add(New Object() {uchHolzart, xtpHab.Text, "HAB.ID_T_HOLZART", 57})
        ' The grade class takes 60 and the strength class 62, between wood type (59) and length
        ' (64).
        If Not uchGkl.ValueLock Then arlFields.Add(New Object() {uchGkl, xtpHab.Text, "HAB.ID_T_GKL", 60})
        If Not uchStkl.ValueLock Then arlFields.Add(New Object() {uchStkl, xtpHab.Text, "HAB.ID_T_STKL", 62})
        ' Bark code (72), bark value (74) and bark percent (75) keep their listing order in key
        ' order.
        If Not uchRindenkennz.ValueLock Then arlFields.Add(New Object() {uchRindenkennz, xtpHab.Text, "HAB.ID_T_RINDENKENNZ", 72})
        If Not ucnRindeWert.ValueLock Then arlFields.Add(New Object() {ucnRindeWert, xtpHab.Text, "HAB.RINDE_WERT", 74})
        ' This editor is gated by its ReadOnly property, not by ValueLock.
        If Not tsRindeProzent.Properties.ReadOnly Then arlFields.Add(New Object() {tsRindeProzent, xtpHab.Text, "HAB.RINDE_PROZENT", 75})
        ' Length (64), diameter (65) and count (66) are consecutive, while the dryness value added
        ' between them uses 270 and sorts far away.
        If Not ucnLaenge.ValueLock Then arlFields.Add(New Object() {ucnLaenge, xtpHab.Text, "HAB.LAENGE", 64})
        If Not ucnDm.ValueLock Then arlFields.Add(New Object() {ucnDm, xtpHab.Text, "HAB.DM", 65})
        ' Dryness takes 270, which places it after every Polter key below 300.
        If Not ucnTrocken.ValueLock Then arlFields.Add(New Object() {ucnTrocken, xtpHab.Text, "HAB.TROCKEN", 270})
        If Not ucnStk.ValueLock Then arlFields.Add(New Object() {ucnStk, xtpHab.Text, "HAB.STK", 66})
        ' The order link (307) is added first but sorts after the operating number (303) and the
        ' project (305).
        If Not uchAuftrag_Kopf.ValueLock Then arlFields.Add(New Object() {uchAuftrag_Kopf, xtpHab.Text, "HAB.ID_AUFTRAG_KOPF", 307})
        If Not uchBetriebsNrHab.ValueLock Then arlFields.Add(New Object() {uchBetriebsNrHab, xtpHab.Text, "HAB.ID_T_KLR_BETRIEBSNR", 303})
        ' This stem project targets HAB.ID_T_KLR_PROJEKT with key 305, apart from the header (22)
        ' and lot (110) projects.
        If Not uchProjektHab.ValueLock Then arlFields.Add(New Object() {uchProjektHab, xtpHab.Text, "HAB.ID_T_KLR_PROJEKT", 305})
        ' The four lookups from NA to Gemarkung take 81, 83, 85 and 86, so they keep their listing
        ' order when sorted.
        If Not uchNA.ValueLock Then arlFields.Add(New Object() {uchNA, xtpHab.Text, "HAB.ID_T_NA", 81})
        If Not uchKalamitat.ValueLock Then arlFields.Add(New Object() {uchKalamitat, xtpHab.Text, "HAB.ID_T_KALAMITAET", 83})
        If Not uchQuasator.ValueLock Then arlFields.Add(New Object() {uchQuasator, xtpHab.Text, "HAB.ID_T_QUASATOR", 85})
        If Not uchGemarkung.ValueLock Then arlFields.Add(New Object() {uchGemarkung, xtpHab.Text, "HAB.ID_T_GEMARKUNG", 86})
        ' Unlike the header and lot freight locations, the stem one has the fixed key 388 instead
        ' of a GetGenID lookup.
        If Not uctAbfOrtNameHAB.ValueLock Then arlFields.Add(New Object() {uctAbfOrtNameHAB, xtpHab.Text, "HAB.ABFRACHTUNGS_ORT", 388})
        ' Revenue group (369) is added before cost unit (367), so key order reverses the two.
        If Not uchErlosgruppe.ValueLock Then arlFields.Add(New Object() {uchErlosgruppe, xtpHab.Text, "HAB.ID_T_KLR_ERLOESGRUPPE", 369})
        If Not uchKostentrager.ValueLock Then arlFields.Add(New Object() {uchKostentrager, xtpHab.Text, "HAB.ID_T_KLR_KOSTENTRAEGER", 367})
        ' This entry targets HAB.ID_OBRINO_KOPF with key 586, the highest plain literal on any
        ' single control in this method.
        If Not uchMassnahme.ValueLock Then arlFields.Add(New Object() {uchMassnahme, xtpHab.Text, "HAB.ID_OBRINO_KOPF", 586})
        ' The stem remark takes 78, which sorts it between the bark percent (75) and the NA lookup
        ' (81).
        If Not ucRTFBemerkungHab.ValueLock Then arlFields.Add(New Object() {ucRTFBemerkungHab, xtpHab.Text, "HAB.BEMERKUNG", 78})

        'Haubarkeit - Freifeld
        If Not uchRelTable1Hab.ValueLock Then arlFields.Add(New Object() {uchRelTable1Hab, xtpHabFrei.Text, "HAB_ZUSATZ.ID_T_RELTABLE1", 185})
        If Not uchRelTable2Hab.ValueLock Then arlFields.Add(New Object() {uchRelTable2Hab, xtpHabFrei.Text, "HAB_ZUSATZ.ID_T_RELTABLE2", 487})
        ' Relation lookups 3 to 5 take 189, 191 and 193, two apart like the lot ones.
        If Not uchRelTable3Hab.ValueLock Then arlFields.Add(New Object() {uchRelTable3Hab, xtpHabFrei.Text, "HAB_ZUSATZ.ID_T_RELTABLE3", 189})
        If Not uchRelTable4Hab.ValueLock Then arlFields.Add(New Object() {uchRelTable4Hab, xtpHabFrei.Text, "HAB_ZUSATZ.ID_T_RELTABLE4", 191})
        If Not uchRelTable5Hab.ValueLock Then arlFields.Add(New Object() {uchRelTable5Hab, xtpHabFrei.Text, "HAB_ZUSATZ.ID_T_RELTABLE5", 193})
        ' Free dates take 195 to 199, texts 200 to 204 and numbers 205 to 209, consecutive across
        ' all three groups.
        If Not ucdFreiDatum1Hab.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum1Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIDATUM1", 195})
        If Not ucdFreiDatum2Hab.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum2Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIDATUM2", 196})
        If Not ucdFreiDatum3Hab.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum3Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIDATUM3", 197})
        If Not ucdFreiDatum4Hab.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum4Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIDATUM4", 198})
        If Not ucdFreiDatum5Hab.ValueLock Then arlFields.Add(New Object() {ucdFreiDatum5Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIDATUM5", 199})
        ' Free texts follow the free dates with keys 200 to 204.
        If Not uctFreiText1Hab.ValueLock Then arlFields.Add(New Object() {uctFreiText1Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREITEXT1", 200})
        If Not uctFreiText2Hab.ValueLock Then arlFields.Add(New Object() {uctFreiText2Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREITEXT2", 201})
        If Not uctFreiText3Hab.ValueLock Then arlFields.Add(New Object() {uctFreiText3Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREITEXT3", 202})
        If Not uctFreiText4Hab.ValueLock Then arlFields.Add(New Object() {uctFreiText4Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREITEXT4", 203})
        If Not uctFreiText5Hab.ValueLock Then arlFields.Add(New Object() {uctFreiText5Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREITEXT5", 204})
        ' Free numbers take 205 to 209, the last key before the lot date at 210.
        If Not ucnFreiNum1Hab.ValueLock Then arlFields.Add(New Object() {ucnFreiNum1Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREINUM1", 205})
        If Not ucnFreiNum2Hab.ValueLock Then arlFields.Add(New Object() {ucnFreiNum2Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREINUM2", 206})
        If Not ucnFreiNum3Hab.ValueLock Then arlFields.Add(New Object() {ucnFreiNum3Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREINUM3", 207})
        If Not ucnFreiNum4Hab.ValueLock Then arlFields.Add(New Object() {ucnFreiNum4Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREINUM4", 208})
        If Not ucnFreiNum5Hab.ValueLock Then arlFields.Add(New Object() {ucnFreiNum5Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREINUM5", 209})
        ' The stem free bits take 381 to 385, closing the run of fifteen free-bit keys that starts
        ' with the header's 371.
        If Not uccFreiBit1Hab.ValueLock Then arlFields.Add(New Object() {uccFreiBit1Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIBIT1", 381})
        If Not uccFreiBit2Hab.ValueLock Then arlFields.Add(New Object() {uccFreiBit2Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIBIT2", 382})
        If Not uccFreiBit3Hab.ValueLock Then arlFields.Add(New Object() {uccFreiBit3Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIBIT3", 383})
        If Not uccFreiBit4Hab.ValueLock Then arlFields.Add(New Object() {uccFreiBit4Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIBIT4", 384})
        If Not uccFreiBit5Hab.ValueLock Then arlFields.Add(New Object() {uccFreiBit5Hab, xtpHabFrei.Text, "HAB_ZUSATZ.FREIBIT5", 385})

        'Haubarkeit-Verm
        For i As Integer = 0 To gvDef_Stamm.RowCount - 1
            ' Each gvDef_Stamm row adds five entries, one per HAB_RECH_DATA column. The MyList
            ' caption is the row's LANG plus a ColString text. The column string is aliased
            ' HRD_<T_KAT_ADRESS_ID>, so the same column appears once per id. The key is 100000 +
            ' row*1000 + slot; for example, row 2 with PREIS_EINH (slot 1) gives 102001. If
            ' T_KAT_ADRESS_ID is DBNull, ToString yields "" and CInt throws, which stops the
            ' method and leaves the entries added so far in the list. Two rows with the same id
            ' give identical column strings under different keys.
            arlFields.Add(New Object() {New MyList(gvDef_Stamm.GetDataRow(i)("LANG").ToString & "-" & ColString("728"), CInt(gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), "ID_ADR", "HAB_RECH_DATA"), xtpHabVerm.Text, String.Format("HRD_{0}.ID_ADR", gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), 100000 + i * 1000 + 0})
            ' The constructor gets the caption, T_KAT_ADRESS_ID as an Integer, the bare column
            ' name and the table name as separate arguments, while only the column string carries
            ' the HRD_ alias with the id as text, so the same id reaches the entry in two forms.
            arlFields.Add(New Object() {New MyList(gvDef_Stamm.GetDataRow(i)("LANG").ToString & "-" & ColString("724"), CInt(gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), "PREIS_EINH", "HAB_RECH_DATA"), xtpHabVerm.Text, String.Format("HRD_{0}.PREIS_EINH", gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), 100000 + i * 1000 + 1})
            ' Each of the five statements calls GetDataRow(i) several times and reads LANG and
            ' T_KAT_ADRESS_ID anew, so all of them see the same row only as long as the grid's row
            ' order does not change during the loop.
            arlFields.Add(New Object() {New MyList(gvDef_Stamm.GetDataRow(i)("LANG").ToString & "-" & ColString("729"), CInt(gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), "ID_VERTRAG_KOPF", "HAB_RECH_DATA"), xtpHabVerm.Text, String.Format("HRD_{0}.ID_VERTRAG_KOPF", gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), 100000 + i * 1000 + 2})
            ' The caption suffix comes from ColString with a different argument per column, so
            ' each of the five entries of a row carries the same LANG prefix and a different text
            ' after the "-".
            arlFields.Add(New Object() {New MyList(gvDef_Stamm.GetDataRow(i)("LANG").ToString & "-" & ColString("723"), CInt(gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), "ID_T_ME", "HAB_RECH_DATA"), xtpHabVerm.Text, String.Format("HRD_{0}.ID_T_ME", gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), 100000 + i * 1000 + 3})
            ' Only slots 0-4 of each 1000-wide block are used. A row can take more columns up to
            ' slot 999 before its keys run into the next row's block.
            arlFields.Add(New Object() {New MyList(gvDef_Stamm.GetDataRow(i)("LANG").ToString & "-" & ColString("726"), CInt(gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), "ID_T_MWST", "HAB_RECH_DATA"), xtpHabVerm.Text, String.Format("HRD_{0}.ID_T_MWST", gvDef_Stamm.GetDataRow(i)("T_KAT_ADRESS_ID").ToString), 100000 + i * 1000 + 4})
        Next
    End Sub

End Class
