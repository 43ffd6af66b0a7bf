' Keeps the Los detail panel in step with the row focused in the gvLosdaten grid. When focus
' moves, the handler either blanks every Los field or copies the focused row's columns into the
' matching controls. It also calls RefreshLosDoc with that row's ID. Afterwards it reads the
' filled date controls back to set the Freigaben and Gesperrt check items, but only while the
' Losdaten tab is showing. It re-enables the buttons when no edit mode is active. The order
' matters: the controls must be filled before the check items are derived from them.
Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs on every focus change in gvLosdaten, including moves to handles that carry no data row.
    ''' </summary>
    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged
        ' RefreshLosDoc is called with 0 before anything is read. It is called again with the
        ' row's ID only when a real row is focused, so on the empty path the 0 call is the last
        ' one.
        RefreshLosDoc(0)
        ' The row is fetched before the check but used only in the Else branch, where it is known
        ' not to be Nothing.
        Dim dr As DataRow = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)
        ' DevExpress uses negative handles for positions without a data row, for example -1 when
        ' nothing is focused. Those positions, and any handle whose GetDataRow returns Nothing,
        ' take the clearing branch.
        If gvLosdaten.FocusedRowHandle < 0 OrElse gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle) Is Nothing Then
            ' Every Los control is blanked so that no values from the previously focused row
            ' remain visible. The lookup controls lose their ID, short and long text, and the
            ' checkboxes drop to False further down.
            uchWaldbesitzerLos.Value = ""
            uchVertragLos.Value = ""
            ucrBemerkungLos.Value = ""
            uchZugangsartLos.ValueID = ""
            uchZugangsartLos.Value = ""
            uchZugangsartLos.ValueLong = ""
            uchLieferartVkLos.ValueID = ""
            uchLieferartVkLos.Value = ""
            uchLieferartVkLos.ValueLong = ""
            uchLieferartEkLos.ValueID = ""
            uchLieferartEkLos.Value = ""
            uchLieferartEkLos.ValueLong = ""
            uchEinschlagsartLos.ValueID = ""
            uchEinschlagsartLos.Value = ""
            uchEinschlagsartLos.ValueLong = ""
            uchRueckeartLos.ValueID = ""
            uchRueckeartLos.Value = ""
            uchRueckeartLos.ValueLong = ""
            uchAbfuhrLos.ValueID = ""
            uchAbfuhrLos.Value = ""
            uchAbfuhrLos.ValueLong = ""
            uctLagerortLos.Value = ""
            uctAbfOrtNameLos.Value = ""
            uchProjektLos.ValueID = ""
            uchProjektLos.Value = ""
            uchProjektLos.ValueLong = ""
            uchObjektLos.ValueID = ""
            uchObjektLos.Value = ""
            uchObjektLos.ValueLong = ""
            uctLosNr.Value = ""
            ucdLos.Value = ""
            ucdDatumFreigabeLos.Value = ""
            uctFreigabeNameLos.Value = ""
            ucdDatumGesperrtLos.Value = ""
            uctGesperrtNameLos.Value = ""
            uchRelTable1Los.ValueID = ""
            uchRelTable1Los.Value = ""
            uchRelTable1Los.ValueLong = ""
            uchRelTable2Los.ValueID = ""
            uchRelTable2Los.Value = ""
            uchRelTable2Los.ValueLong = ""
            uchRelTable3Los.ValueID = ""
            uchRelTable3Los.Value = ""
            uchRelTable3Los.ValueLong = ""
            uchRelTable4Los.ValueID = ""
            uchRelTable4Los.Value = ""
            uchRelTable4Los.ValueLong = ""
            uchRelTable5Los.ValueID = ""
            uchRelTable5Los.Value = ""
            uchRelTable5Los.ValueLong = ""
            ucdFreiDatum1Los.Value = ""
            ucdFreiDatum2Los.Value = ""
            ucdFreiDatum3Los.Value = ""
            ucdFreiDatum4Los.Value = ""
            ucdFreiDatum5Los.Value = ""
            uctFreiText1Los.Value = ""
            uctFreiText2Los.Value = ""
            uctFreiText3Los.Value = ""
            uctFreiText4Los.Value = ""
            uctFreiText5Los.Value = ""
            ucnFreiNum1Los.Value = ""
            ucnFreiNum2Los.Value = ""
            ucnFreiNum3Los.Value = ""
            ucnFreiNum4Los.Value = ""
            ucnFreiNum5Los.Value = ""
            ' The flag checkboxes take Booleans rather than strings, so they are reset to False
            ' instead of "".
            uccFreiBit1Los.ValueChecked = False
            uccFreiBit2Los.ValueChecked = False
            uccFreiBit3Los.ValueChecked = False
            uccFreiBit4Los.ValueChecked = False
            uccFreiBit5Los.ValueChecked = False

        Else
            ' Each lookup control takes three columns: ValueID from the ID column, Value from the
            ' short text and ValueLong from the long text. For Zugangsart these are
            ' ID_T_ZUGANGSART, T_ZUGANGSART_KURZ and T_ZUGANGSART_LANG, and the same pattern
            ' repeats for each lookup below.
            uchWaldbesitzerLos.ValueID = dr.Item("ID_ADR_WB").ToString
            uchWaldbesitzerLos.Value = dr.Item("ADR_NUMMER").ToString
            uchWaldbesitzerLos.ValueLong = dr.Item("ADR_KURZ").ToString
            uchVertragLos.ValueID = dr.Item("ID_VERTRAG_KOPF_WB").ToString
            uchVertragLos.Value = dr.Item("VERTRAG_KOPFNUMMER").ToString
            ucrBemerkungLos.Value = dr.Item("BEMERKUNG").ToString

            uchZugangsartLos.ValueID = dr.Item("ID_T_ZUGANGSART").ToString
            uchZugangsartLos.Value = dr.Item("T_ZUGANGSART_KURZ").ToString
            uchZugangsartLos.ValueLong = dr.Item("T_ZUGANGSART_LANG").ToString

            uchLieferartVkLos.ValueID = dr.Item("ID_T_LIEFERART_VK").ToString
            uchLieferartVkLos.Value = dr.Item("T_LIEFERART_VK_KURZ").ToString
            uchLieferartVkLos.ValueLong = dr.Item("T_LIEFERART_VK_LANG").ToString

            uchLieferartEkLos.ValueID = dr.Item("ID_T_LIEFERART_EK").ToString
            uchLieferartEkLos.Value = dr.Item("T_LIEFERART_EK_KURZ").ToString
            uchLieferartEkLos.ValueLong = dr.Item("T_LIEFERART_EK_LANG").ToString

            uchEinschlagsartLos.ValueID = dr.Item("ID_T_EINSCHLAGSART").ToString
            uchEinschlagsartLos.Value = dr.Item("T_EINSCHLAGSART_KURZ").ToString
            uchEinschlagsartLos.ValueLong = dr.Item("T_EINSCHLAGSART_LANG").ToString

            uchRueckeartLos.ValueID = dr.Item("ID_T_RUECKEART").ToString
            uchRueckeartLos.Value = dr.Item("T_RUECKEART_KURZ").ToString
            uchRueckeartLos.ValueLong = dr.Item("T_RUECKEART_LANG").ToString

            uchAbfuhrLos.ValueID = dr.Item("ID_T_ABFUHR").ToString
            uchAbfuhrLos.Value = dr.Item("T_ABFUHR_KURZ").ToString
            uchAbfuhrLos.ValueLong = dr.Item("T_ABFUHR_LANG").ToString

            uctLagerortLos.Value = dr.Item("LAGERORT").ToString

            uchProjektLos.ValueID = dr.Item("ID_T_PROJEKT").ToString
            uchProjektLos.Value = dr.Item("T_PROJEKT_KURZ").ToString
            uchProjektLos.ValueLong = dr.Item("T_PROJEKT_LANG").ToString

            uchObjektLos.ValueID = dr.Item("ID_T_OBJEKT").ToString
            uchObjektLos.Value = dr.Item("T_OBJEKT_KURZ").ToString
            uchObjektLos.ValueLong = dr.Item("T_OBJEKT_LANG").ToString

            uctAbfOrtNameLos.Value = dr.Item("ABFRACHTUNGS_ORT").ToString
            uctLosNr.Value = dr.Item("LOSNR").ToString
            ' The date columns are passed to the date controls as raw objects without ToString,
            ' unlike the text columns around them.
            ucdLos.Value = dr.Item("DATUM_LOS")
            ucdDatumFreigabeLos.Value = dr.Item("DATUM_FREIGABE")
            uctFreigabeNameLos.Value = dr.Item("USERS_FREIG_KURZ").ToString
            ucdDatumGesperrtLos.Value = dr.Item("DATUM_GESPERRT")
            uctGesperrtNameLos.Value = dr.Item("USERS_GESP_KURZ").ToString

            uchRelTable1Los.ValueID = dr.Item("ID_T_RELTABLE1").ToString
            uchRelTable1Los.Value = dr.Item("T_RELTABLE1_KURZ").ToString
            uchRelTable1Los.ValueLong = dr.Item("T_RELTABLE1_LANG").ToString

            uchRelTable2Los.ValueID = dr.Item("ID_T_RELTABLE2").ToString
            uchRelTable2Los.Value = dr.Item("T_RELTABLE2_KURZ").ToString
            uchRelTable2Los.ValueLong = dr.Item("T_RELTABLE2_LANG").ToString

            uchRelTable3Los.ValueID = dr.Item("ID_T_RELTABLE3").ToString
            uchRelTable3Los.Value = dr.Item("T_RELTABLE3_KURZ").ToString
            uchRelTable3Los.ValueLong = dr.Item("T_RELTABLE3_LANG").ToString

            uchRelTable4Los.ValueID = dr.Item("ID_T_RELTABLE4").ToString
            uchRelTable4Los.Value = dr.Item("T_RELTABLE4_KURZ").ToString
            uchRelTable4Los.ValueLong = dr.Item("T_RELTABLE4_LANG").ToString

            uchRelTable5Los.ValueID = dr.Item("ID_T_RELTABLE5").ToString
            uchRelTable5Los.Value = dr.Item("T_RELTABLE5_KURZ").ToString
            uchRelTable5Los.ValueLong = dr.Item("T_RELTABLE5_LANG").ToString

            ' The five free date fields follow the same raw-object assignment as the Los, Freigabe
            ' and Gesperrt dates.
            ucdFreiDatum1Los.Value = dr.Item("FREIDATUM1")
            ucdFreiDatum2Los.Value = dr.Item("FREIDATUM2")
            ucdFreiDatum3Los.Value = dr.Item("FREIDATUM3")
            ucdFreiDatum4Los.Value = dr.Item("FREIDATUM4")
            ucdFreiDatum5Los.Value = dr.Item("FREIDATUM5")
            uctFreiText1Los.Value = dr.Item("FREITEXT1").ToString
            uctFreiText2Los.Value = dr.Item("FREITEXT2").ToString
            uctFreiText3Los.Value = dr.Item("FREITEXT3").ToString
            uctFreiText4Los.Value = dr.Item("FREITEXT4").ToString
            uctFreiText5Los.Value = dr.Item("FREITEXT5").ToString
            ucnFreiNum1Los.Value = dr.Item("FREINUM1").ToString
            ucnFreiNum2Los.Value = dr.Item("FREINUM2").ToString
            ucnFreiNum3Los.Value = dr.Item("FREINUM3").ToString
            ucnFreiNum4Los.Value = dr.Item("FREINUM4").ToString
            ucnFreiNum5Los.Value = dr.Item("FREINUM5").ToString
            ' CBool turns each stored flag into a Boolean for the checkbox, so a stored 1 gives
            ' True and 0 gives False.
            uccFreiBit1Los.ValueChecked = CBool(dr.Item("FREIBIT1"))
            uccFreiBit2Los.ValueChecked = CBool(dr.Item("FREIBIT2"))
            uccFreiBit3Los.ValueChecked = CBool(dr.Item("FREIBIT3"))
            uccFreiBit4Los.ValueChecked = CBool(dr.Item("FREIBIT4"))
            uccFreiBit5Los.ValueChecked = CBool(dr.Item("FREIBIT5"))
            ' The row's ID is passed on as text so that the documents match the Los just loaded.
            RefreshLosDoc(dr.Item("ID").ToString)
        End If
        ' From here on the code reads the controls, not the row, so both branches feed the same
        ' steps below.
        dr = Nothing

        ' The check items are synced only when the Losdaten page is the selected tab, compared by
        ' page Name. On other tabs they keep their current state.
        If xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
            ' changedInCodeExc is True only while the two check items are set from code. Anything
            ' that reads it during those assignments therefore sees the change as coming from
            ' here, and the flag is lowered right after.
            changedInCodeExc = True
            ' The check state is derived from the date control just filled. A row with
            ' DATUM_FREIGABE set gives a non-empty Value and a checked item, while the clearing
            ' branch leaves "" and so unchecks it.
            bciFreigaben.Checked = ucdDatumFreigabeLos.Value <> ""
            bciGesperrt.Checked = ucdDatumGesperrtLos.Value <> ""
            changedInCodeExc = False
        End If

        ' Buttons are re-enabled only when strHabEditMode is empty. During an edit mode their
        ' state is left as it is.
        If strHabEditMode = "" Then
            EnableButtons(True)
        End If
    End Sub

End Class
