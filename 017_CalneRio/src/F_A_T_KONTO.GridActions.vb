' Maintains table T_KONTO with the same browse and edit cycle. Rows come from midetor_T_KONTO_SEL,
' the focus handler fills the detail controls and maps the KONTOART code to labels, and bbiNeu.Tag
' distinguishes a new record from an edited one. A record is a duplicate when another record has
' the same NUMMER, KONTOART and ACL organisation. A new record is inserted with its key columns
' and then completed by ExecuteFormatSQL. STANDART is kept unique within each KONTOART, and a
' double-click on a row starts editing.
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Partial Public Class F_A_T_KONTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid, labels the known columns from the detail controls and hides the rest. It
    ''' then refocuses pSelID unless it is 0, and locks the ID field.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim intRow As Integer
        gcKonto.DataSource = C_Data.Table("midetor_T_KONTO_SEL")
        With gvKonto
            For i = 0 To .Columns.Count - 1
                Dim strFieldName As String = .Columns(i).FieldName
                Select Case strFieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "KONTOART_KURZ"
                        .Columns(i).Caption = uchKontoArt.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "ACL_ORGKURZ"
                        .Columns(i).Caption = uchACLOrg.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvKonto.ClearGrouping()
        gcKonto.ForceInitialize()
        gvKonto.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' intRow starts at 0, so the ID search begins at the first row. Integer.MinValue is
            ' treated as not found.
            intRow = gvKonto.LocateByDisplayText(intRow, gvKonto.Columns("ID"), CStr(pSelID))
            If intRow <> Integer.MinValue Then
                gvKonto.FocusedRowHandle = intRow
                ' Called directly, with arguments it ignores, to refill the detail fields for the
                ' refocused row.
                gvKonto_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ucnID.ValueLock = True

    End Sub
    Private Sub gvKonto_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKonto.FocusedRowChanged
        Dim DR As DataRow = gvKonto.GetDataRow(gvKonto.FocusedRowHandle)
        ' A negative handle means no data row is focused, so every field and picker part is
        ' cleared.
        If gvKonto.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uchKontoArt.ValueID = ""
            uchKontoArt.Value = ""
            uchKontoArt.ValueLong = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uchACLOrg.Value = ""
        Else
            ucnID.Value = DR("ID").ToString
            ucnNummer.Value = DR("NUMMER").ToString
            uctKurz.Value = DR("KURZ").ToString
            uctLang.Value = DR("LANG").ToString
            ' KONTOART is stored as a code. Codes 1 to 4 set the short value and the long label,
            ' so code 3 shows "3" with "Erlöskonto". For any other code, Value and ValueLong keep
            ' what they held before.
            uchKontoArt.ValueID = DR("KONTOART")
            Select Case uchKontoArt.ValueID
                Case 1
                    uchKontoArt.Value = "1"
                    uchKontoArt.ValueLong = "Debitor"
                Case 2
                    uchKontoArt.Value = "2"
                    uchKontoArt.ValueLong = "Kreditor"
                Case 3
                    uchKontoArt.Value = "3"
                    uchKontoArt.ValueLong = "Erlöskonto"
                Case 4
                    uchKontoArt.Value = "4"
                    uchKontoArt.ValueLong = "Aufwandskonto"
            End Select
            ucnLDNR.Value = DR("LDNR").ToString
            uccUnzulassig.ValueChecked = DR("UNZULASSIG")
            uccStandart.ValueChecked = DR("STANDART")
            ' The organisation picker receives its id, short and long text from the joined
            ' columns. ToString turns a missing organisation into "".
            uchACLOrg.ValueID = DR("ID_ACL_ORG").ToString
            uchACLOrg.Value = DR("ACL_ORGKURZ").ToString
            uchACLOrg.ValueLong = DR("ACL_ORGLANG").ToString
        End If
        DR = Nothing
        ' Every focus change returns the buttons to browse mode.
        EnableButtons(True)
    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim Sql As String
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        Sql = " SELECT  CASE WHEN  MAX(T_KONTO.ID) IS NULL THEN 1 ELSE MAX(T_KONTO.ID)+1 END AS NEW_ID " _
               & " FROM T_KONTO "
        ' Proposes the largest ID plus one, or 1 for an empty table. The user may edit it, because
        ' the ID is unlocked below.
        ucnID.Value = CStr(C_Data.Table(Sql).Rows(0)("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchKontoArt.ValueID = ""
        uchKontoArt.Value = ""
        uchKontoArt.ValueLong = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uchACLOrg.Value = ""
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim Table As String
        Dim Where As String
        Dim intID As Integer
        If RequiredCheckDX("", gcKontos) Then
            ' Finds another account with the same NUMMER, KONTOART and organisation. An empty
            ' organisation is tested with IS NULL, because = NULL never matches in SQL. In edit
            ' mode the record's own ID is excluded. Doubling the quotes keeps an apostrophe
            ' literal, so O'1 becomes 'O''1'.
            Table = "SELECT ID FROM T_KONTO " _
                & " WHERE NUMMER = '" & ucnNummer.Value.Replace("'", "''") & "'" _
                & " AND KONTOART = " & uchKontoArt.ValueID & " AND ID_ACL_ORG" _
                & IIf(uchACLOrg.ValueID = "", " IS NULL", " = " & uchACLOrg.ValueID) _
                & If(bbiNeu.Tag = "NEW", "", " AND T_KONTO.ID <> " & gvKonto.GetFocusedRowCellValue("ID").ToString)
            If C_Data.Table(Table).Rows.Count <> 0 Then
                Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
                ucnNummer.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
                ucnID.Focus()
                Exit Sub
            End If
            If bbiNeu.Tag = "NEW" Then
                ' The insert writes only ID, NUMMER, KONTOART and the organisation, with NULL when
                ' none is chosen. ExecuteFormatSQL below fills in the remaining fields.
                C_Data.ExecuteSQL("INSERT INTO T_KONTO (ID,NUMMER,KONTOART,ID_ACL_ORG) " _
                & "VALUES (" & CInt(ucnID.Value) & ",'" & ucnNummer.Value.Replace("'", "''") & "'," & uchKontoArt.ValueID & "," & IIf(uchACLOrg.ValueID = "", "NULL", uchACLOrg.ValueID) & ")")
                ' The ID text converts implicitly to Integer.
                intID = ucnID.Value
            Else
                ' An edited record is addressed by the ID in its focused grid row.
                intID = gvKonto.GetDataRow(gvKonto.FocusedRowHandle)("ID").ToString
            End If
            ExecuteFormatSQL("T_KONTO", "ID", intID, {{"ID", ucnID},
                                                  {"NUMMER", ucnNummer},
                                                  {"KURZ", uctKurz},
                                                  {"LANG", uctLang},
                                                  {"LDNR", ucnLDNR},
                                                  {"KONTOART", uchKontoArt},
                                                  {"STANDART", uccStandart},
                                                  {"UNZULASSIG", uccUnzulassig},
                                                  {"ID_ACL_ORG", uchACLOrg}})

            ' STANDART is unique per KONTOART. Saving a standard Kreditor clears the flag on other
            ' Kreditor rows only and leaves the standard Debitor as it is.
            If uccStandart.ValueChecked Then
                Where = "UPDATE T_KONTO SET STANDART = 0 WHERE KONTOART = " & uchKontoArt.Value & " AND ID <> " & intID
                C_Data.ExecuteSQL(Where)
            End If
            ' Tag is cleared after a save, and also by Cancel, so later checks treat the focused
            ' row as an existing record.
            bbiNeu.Tag = ""
            EnableButtons(True)
            RefreshGrid(intID)
        End If
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim DR As DataRow

        Dim intID As Integer = gvKonto.GetDataRow(gvKonto.FocusedRowHandle)("ID").ToString
        ' The grid row is removed only when C_Delete.T_KONTO returns True.
        If C_Delete.T_KONTO(intID) Then

            ' Deleting the local row lets the grid move focus to a neighbour. DoEvents lets that
            ' settle before the new focus is read.
            gvKonto.GetFocusedDataRow.Delete()
            Application.DoEvents()
            DR = gvKonto.GetDataRow(gvKonto.FocusedRowHandle)
            If gvKonto.FocusedRowHandle < 0 Then
                ' When no row remains, 0 is passed, so RefreshGrid does not refocus.
                intID = 0
            Else
                intID = DR("ID").ToString
            End If
            DR = Nothing
            RefreshGrid(intID)
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvKonto_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
    Private Sub gvKonto_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKonto.BeforeLeaveRow
        ' Leaving a row is allowed only in browse mode, which is when Close is enabled.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub F_A_T_KONTO_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' If Save is still enabled after the click, the save did not complete, so
                    ' closing is cancelled and the edits stay on screen.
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
        ' The layout is saved only when the close proceeds.
        Call C_Position.SaveFormDX(Me, {gcKonto})
    End Sub
    Private Function UniqueID() As Boolean
        Dim SelectTxt As String
        Dim Where As String
        UniqueID = False
        ' Returns False without querying when the ID is empty or no row is focused.
        If ucnID.Value = "" Or gvKonto.FocusedRowHandle < 0 Then Exit Function
        If bbiNeu.Tag = "NEW" Then
            Where = ""
        Else
            Where = " AND T_KONTO.ID <> " & gvKonto.GetDataRow(gvKonto.FocusedRowHandle)("ID").ToString
        End If
        ' Counts rows with the typed ID, excluding the record's own row when editing. Any count
        ' above zero converts to True.
        SelectTxt = "SELECT COUNT(T_KONTO.ID) AS POCET " _
                    & " FROM T_KONTO " _
                    & " WHERE T_KONTO.ID =" & CInt(ucnID.Value) & Where
        UniqueID = C_Data.Table(SelectTxt).Rows(0)("POCET")
    End Function
    ''' <summary>
    ''' Runs on every ID change, so a clash is reported as soon as the user types the ID. Save
    ''' repeats the same check.
    ''' </summary>
    Private Sub ucnKontoID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportTOXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' The seven export buttons share this handler, and the clicked item is passed on.
        c_grid.Export(gcKonto, gvKonto, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcKonto, Me.Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
    Private Sub gvKonto_DoubleClick(sender As Object, e As EventArgs) Handles gvKonto.DoubleClick
        ' Editing starts only when Edit is enabled and visible. CalcHitInfo at the mouse point
        ' checks that the double-click landed on a data row and not on a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim pt As Point = View.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(pt)
            If info.InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub
    Private Sub gvKonto_RowCountChanged(sender As Object, e As EventArgs) Handles gvKonto.RowCountChanged
        ' Refills the detail fields when the row count changes and a data row is focused.
        Dim DR As DataRow = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(DR) Then gvKonto_FocusedRowChanged(gvKonto, Nothing)
    End Sub
    Private Sub uchKontoArt_ValueChanged() Handles uchKontoArt.ValueChanged
    End Sub

End Class
