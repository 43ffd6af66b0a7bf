' Lists the rows of table T_LIEFERART in a grid and edits the focused row through the editor
' controls on the form. RefreshGrid loads the rows and positions the focus, and focus changes copy
' the focused row into the editors. New and Edit switch to edit state, with bbiNeu.Tag set to
' "NEW" for an insert or "" for an update. Save validates the input, writes the row, clears the
' default flags on all other rows, then reloads the grid focused on the saved ID. The Tag and the
' Enabled state of the buttons are shared flags: the uniqueness checks read the Tag, and row
' leaving and closing read the buttons.
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports LanviVo
Imports JalviVia

Partial Public Class F_A_T_LIEFERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebinds the grid to the rows from wfp_T_LIEFERART_SEL and takes each known column's header
    ''' from the matching editor's ValueCaption, so grid and form show the same labels. A pSelID of
    ''' 0 leaves the grid's default focus; any other value refocuses that ID if it is present.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        gcLieferart.DataSource = C_Data.Table("wfp_T_LIEFERART_SEL")

        Dim o As DevExpress.XtraGrid.Views.Grid.GridView = gvLieferart
        For i As Integer = 0 To o.Columns.Count - 1
            Select Case o.Columns(i).FieldName
                Case "ID"
                    o.Columns(i).Caption = ucnID.ValueCaption
                Case "NUMMER"
                    o.Columns(i).Caption = ucnNummer.ValueCaption
                Case "KURZ"
                    o.Columns(i).Caption = uctKurz.ValueCaption
                Case "LANG"
                    o.Columns(i).Caption = uctLang.ValueCaption
                Case "IST_EK"
                    o.Columns(i).Caption = uccEinkaufArt.ValueCaption
                Case "IST_VK"
                    o.Columns(i).Caption = uccVerkaufArt.ValueCaption
                Case "IST_EUDR_PFLICHT"
                    o.Columns(i).Caption = uccEudrPflicht.ValueCaption
                Case "LDNR"
                    o.Columns(i).Caption = ucnLDNR.ValueCaption
                Case "STANDART"
                    o.Columns(i).Caption = uccStandart.ValueCaption
                Case "STANDART_VK"
                    o.Columns(i).Caption = uccStandart_VK.ValueCaption
                Case "UNZULASSIG"
                    o.Columns(i).Caption = uccUnzulassig.ValueCaption
                ' Any other column the procedure returns is hidden and also kept out of the
                ' customization form, so the user cannot show it again.
                Case Else
                    o.Columns(i).Visible = False
                    o.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End Select
        Next i

        gvLieferart.ClearGrouping()
        gcLieferart.ForceInitialize()
        gvLieferart.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID = 0 Then
        Else
            Dim FocusedRow As Integer
            ' The search starts at row handle 0, because FocusedRow is still zero, and compares
            ' display text, so ID 7 is looked up as "7". Integer.MinValue is the result when no
            ' row matches.
            FocusedRow = gvLieferart.LocateByDisplayText(FocusedRow, gvLieferart.Columns("ID"), CStr(pSelID))

            'pozicovanie na nove zapisany zaznam
            If Not FocusedRow = Integer.MinValue Then
                gvLieferart.FocusedRowHandle = FocusedRow
                ' Called directly so the editors are reloaded from the new data even when the
                ' handle equals the one already focused.
                gvLeiferart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID is locked after every refresh. Only New unlocks it.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments, so it uses neither sender nor e. A negative
    ''' handle means no data row is focused, and the editors are then blanked instead of read from
    ''' dr.
    ''' </summary>
    Private Sub gvLeiferart_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLieferart.FocusedRowChanged
        Dim dr As DataRow = gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)
        If gvLieferart.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uccEinkaufArt.ValueChecked = False
            uccVerkaufArt.ValueChecked = False
            uccEudrPflicht.ValueChecked = False
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
            uccStandart_VK.ValueChecked = False
        Else
            ucnID.Value = dr("ID").ToString
            ucnNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            uccEinkaufArt.ValueChecked = dr("IST_EK")
            uccVerkaufArt.ValueChecked = dr("IST_VK")
            uccEudrPflicht.ValueChecked = dr("IST_EUDR_PFLICHT")
            ucnLDNR.Value = dr("LDNR").ToString
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
            uccStandart_VK.ValueChecked = dr("STANDART_VK")
        End If
        ' Any row change puts the form back into browse state.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Starts an insert. The proposed ID is the highest existing ID plus one, or 1 for an empty
    ''' table, so a maximum of 12 gives 13. The ID editor is unlocked so the proposal can be
    ''' overwritten.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim sSQL As String

        EnableButtons(False)
        ' The "NEW" tag makes Save insert a row and makes both uniqueness checks count every row.
        bbiNeu.Tag = "NEW"

        sSQL = " SELECT " &
              " CASE WHEN  MAX(T_LIEFERART.ID) IS NULL THEN 1 ELSE MAX(T_LIEFERART.ID)+1 END AS NEW_ID " &
              " FROM T_LIEFERART "

        ucnID.Value = C_Data.Table(sSQL).Rows(0)("NEW_ID")

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uccEinkaufArt.ValueChecked = False
        uccVerkaufArt.ValueChecked = False
        uccEudrPflicht.ValueChecked = False
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uccStandart_VK.ValueChecked = False

        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag means Save updates the focused row, and the uniqueness checks exclude that
        ' row's own ID.
        bbiNeu.Tag = ""

        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: required fields, duplicate KURZ, duplicate ID, then that at
    ''' least one of the IST_EK and IST_VK boxes is ticked. The first failure shows its message,
    ''' focuses the control and stops without writing.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05")
                uctKurz.Focus()
                Exit Sub
            ElseIf UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03")
                ucnID.Focus()
                Exit Sub
            ElseIf uccEinkaufArt.ValueChecked = False And uccVerkaufArt.ValueChecked = False Then
                C_MssgBox.Meldung("FE-G1-21")
                uccEinkaufArt.Focus()
                Exit Sub
            End If

            Dim Param() As SqlParameter
            Dim ID As Integer

            If bbiNeu.Tag = "NEW" Then
                Dim sSQLins As String = "wfp_T_LIEFERART_INS"
                ' ReDim with upper bound 9 gives the ten slots filled below. IST_EUDR_PFLICHT is
                ' not among them and reaches the row only through ExecuteFormatSQL.
                ReDim Param(9)
                Param(0) = C_Data.ParBindInt32("ID", ucnID.Value)
                Param(1) = C_Data.ParBindDec("NUMMER", 10, 0, ucnNummer.Value)
                Param(2) = C_Data.ParBindNVarCh("KURZ", 10, uctKurz.Value)
                Param(3) = C_Data.ParBindNVarCh("LANG", 40, uctLang.Value)
                Param(4) = C_Data.ParBindDec("IST_EK", 1, 0, IIf(uccEinkaufArt.ValueChecked = True, 1, 0))
                Param(5) = C_Data.ParBindDec("IST_VK", 1, 0, IIf(uccVerkaufArt.ValueChecked = True, 1, 0))
                ' An empty LDNR is passed as Nothing instead of as an empty string.
                Param(6) = C_Data.ParBindDec("LDNR", 4, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
                Param(7) = C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0))
                Param(8) = C_Data.ParBindDec("STANDART_VK", 1, 0, IIf(uccStandart_VK.ValueChecked = True, 1, 0))
                Param(9) = C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))
                C_Data.Table(sSQLins, Param)
                ID = CInt(ucnID.Value)
            Else
                ' In edit mode the key comes from the focused grid row, not from the ID editor.
                ID = gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)("ID").ToString
            End If

            Dim strSQLstandart As String
            Dim sV As String = CStr(ID)

            ' Writes every mapped control into the T_LIEFERART row whose ID equals sV. This covers
            ' both new and edited rows. ID is read back from sV afterwards, so the updates below
            ' and the refresh use whatever key sV then holds.
            LanviVo.C_Layout.ExecuteFormatSQL("T_LIEFERART", "ID", sV, {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz}, {"LANG", uctLang}, {"IST_EK", uccEinkaufArt},
                                      {"IST_VK", uccVerkaufArt}, {"IST_EUDR_PFLICHT", uccEudrPflicht}, {"LDNR", ucnLDNR}, {"STANDART", uccStandart},
                                      {"STANDART_VK", uccStandart_VK}, {"UNZULASSIG", uccUnzulassig}})

            ID = CInt(sV)

            ' Keeps at most one row marked STANDART. Saving ID 5 with the box ticked resets the
            ' flag to 0 on every row except ID 5.
            If uccStandart.ValueChecked = True Then
                strSQLstandart = "UPDATE T_LIEFERART" &
                            " SET " &
                            "STANDART = 0" &
                            " WHERE " &
                            "ID <> " & CStr(ID)
                C_Data.ExecuteSQL(strSQLstandart)
            End If

            ' The same one-row rule applies to STANDART_VK.
            If uccStandart_VK.ValueChecked = True Then
                strSQLstandart = "UPDATE T_LIEFERART" &
                            " SET " &
                            "STANDART_VK = 0" &
                            " WHERE " &
                            "ID <> " & CStr(ID)
                C_Data.ExecuteSQL(strSQLstandart)
            End If

            ' Browse state is restored before RefreshGrid repositions the focused row.
            EnableButtons(True)
            RefreshGrid(ID)
        End If

    End Sub

    ''' <summary>
    ''' The local row is removed only when C_Delete.T_LIEFERART reports success. The grid then
    ''' refocuses whichever row took its place, or passes 0 when none remains.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer
        Dim drAktRow As DataRow

        ID = gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)("ID").ToString

        If C_Delete.T_LIEFERART(CStr(ID)) Then
            Dim dr As DataRow = gvLieferart.GetFocusedDataRow()
            dr.Delete()
            ' Lets the grid process the deletion so the focused handle read next refers to the new
            ' current row.
            Application.DoEvents()

            drAktRow = gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)

            If gvLieferart.FocusedRowHandle < 0 Then
                ID = 0
            Else
                ID = drAktRow("ID").ToString
            End If

            RefreshGrid(ID)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the editors from the focused row, then relocks the ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvLeiferart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvLeiferart_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvLieferart.BeforeLeaveRow
        ' Rows can be left only while bbiClose is enabled, which ties the grid's focus to the
        ' form's browse or edit state.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_LIEFERART_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means unsaved edits. Yes tries to save and keeps the form open if
        ' Save is still enabled afterwards, meaning validation failed. No discards the edits.
        ' Cancel aborts the close.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The form and grid layout is stored on every close that is not cancelled.
        C_Position.SaveFormDX(Me, {gcLieferart})
    End Sub

    ''' <summary>
    ''' Returns True when a conflicting row exists, because the row count is converted to Boolean: 0
    ''' gives False and any other count gives True. A conflict is another row with the same KURZ and
    ''' the same UNZULASSIG value, so "LKW" may exist once as allowed and once as not allowed. An
    ''' empty KURZ, or no focused row, gives False without a query.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        Dim SelID As String
        Dim sSQL As String

        UniqueKurz = False
        If uctKurz.Value = "" Or gvLieferart.FocusedRowHandle < 0 Then
            Exit Function
        Else

            If bbiNeu.Tag = "NEW" Then
                SelID = ""
            Else
                ' In edit mode the row being edited is excluded, so it does not count against
                ' itself.
                SelID = " AND T_LIEFERART.ID <> " & gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)("ID").ToString
            End If

            sSQL = "SELECT COUNT(T_LIEFERART.KURZ) AS POCET " &
                " FROM T_LIEFERART " &
                " WHERE T_LIEFERART.KURZ ='" & uctKurz.Value.Replace("'", "''") & "'" &
                " AND T_LIEFERART.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) &
                SelID

            UniqueKurz = C_Data.Table(sSQL).Rows(0)("POCET")
        End If
    End Function

    ''' <summary>
    ''' Warns as soon as the value changes. Save repeats the same check before writing.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when another row already has the entered ID, using the same count-to-Boolean
    ''' rule and the same exclusion of the edited row as UniqueKurz. The ID is inserted into the SQL
    ''' as a bare number.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim SelID As String
        Dim sSQL As String

        UniqueID = False
        If ucnID.Value = "" Or gvLieferart.FocusedRowHandle < 0 Then
            Exit Function
        Else

            If bbiNeu.Tag = "NEW" Then
                SelID = ""
            Else
                SelID = " AND T_LIEFERART.ID <> " & gvLieferart.GetDataRow(gvLieferart.FocusedRowHandle)("ID").ToString
            End If

            sSQL = "SELECT COUNT(T_LIEFERART.ID) AS POCET " &
                " FROM T_LIEFERART " &
                " WHERE T_LIEFERART.ID =" & ucnID.Value &
                SelID

            UniqueID = C_Data.Table(sSQL).Rows(0)("POCET")
        End If
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(ByVal Sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
       Handles bbiExportToHTML.ItemClick, bbiexportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick,
               bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick

        ' One handler serves all seven export buttons by passing the clicked item along.
        C_grid.Export(gcLieferart, gvLieferart, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form caption is passed with the grid to the print preview.
        C_PrintXtra.DruckPreview(gcLieferart, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The popup menu opens at the current mouse position.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub gvLieferart_DoubleClick(sender As Object, e As EventArgs) Handles gvLieferart.DoubleClick
        ' A double-click starts editing only when the Edit button is enabled and visible, and only
        ' when the hit lands on a row rather than on a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim pView As DevExpress.XtraGrid.Views.Grid.GridView
            pView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            Dim pt As System.Drawing.Point = pView.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = pView.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()

            End If
        End If
    End Sub


    Private Sub gvLieferart_RowCountChanged(sender As Object, e As EventArgs) Handles gvLieferart.RowCountChanged
        ' sender is used late-bound here. The editors are reloaded only when the focused handle
        ' refers to a data row, so a count change that leaves no focused data row keeps the
        ' current editor values.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvLeiferart_FocusedRowChanged(gvLieferart, Nothing)
        End If
    End Sub
End Class
