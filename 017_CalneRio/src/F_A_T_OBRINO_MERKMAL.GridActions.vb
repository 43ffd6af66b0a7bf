' Maintains the T_OBRINO_MERKMAL table from a ribbon form. A grid lists every row joined with its
' T_OBRINO_MASSNAHMEN texts, and the editors in gcMain show the focused row. New and Bearbeiten
' switch into edit mode, with bbiNeu.Tag holding "NEW" for an insert and an empty string for an
' update; saving and both duplicate checks branch on that tag. A save validates, writes the row,
' then calls RefreshGrid with the saved ID, so the grid reloads, refocuses that row and refills
' the editors through gvGrid_FocusedRowChanged.
Imports DevExpress.Pdf.Compatibility
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports JalviVia.C_PrintXtra

Partial Public Class F_A_T_OBRINO_MERKMAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the whole table and refocuses the row whose ID equals pSelID. Because pSelID is an
    ''' Integer, comparing it with Nothing compares it with 0, so passing 0 leaves the default focus
    ''' alone.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim intIDFound As Integer
        Dim strSQL_DEL As String

        strSQL_DEL = " SELECT T_OBRINO_MERKMAL.ID " &
                        " ,T_OBRINO_MERKMAL.NUMMER " &
                        " ,T_OBRINO_MERKMAL.KURZ " &
                        " ,T_OBRINO_MERKMAL.LANG " &
                        " ,T_OBRINO_MERKMAL.ID_T_OBRINO_MASSNAHMEN, T_OBRINO_MASSNAHMEN.KURZ T_OBRINO_MASSNAHMEN_KURZ, T_OBRINO_MASSNAHMEN.LANG T_OBRINO_MASSNAHMEN_LANG " &
                        " ,T_OBRINO_MERKMAL.LDNR " &
                        " ,T_OBRINO_MERKMAL.STANDART " &
                        " ,T_OBRINO_MERKMAL.UNZULASSIG " &
                        " FROM T_OBRINO_MERKMAL  " &
                        " LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = T_OBRINO_MERKMAL.ID_T_OBRINO_MASSNAHMEN   " &
                        " ORDER BY T_OBRINO_MERKMAL.ID "


        ' The table is replaced on every call, so any grouping and column captions are set again
        ' below.
        gcData.DataSource = C_Data.Table(strSQL_DEL)
        With gvData
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "T_OBRINO_MASSNAHMEN_KURZ" : .Columns(i).Caption = uchMassnahmenart.ValueCaption

                    ' Columns with no case here are hidden, such as ID_T_OBRINO_MASSNAHMEN and
                    ' T_OBRINO_MASSNAHMEN_LANG. A column added to the query needs a case to become
                    ' visible.
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
            ' ForceInitialize is needed before LocateByDisplayText so the rows of the new data
            ' source exist to be searched.
            .ClearGrouping()
            gcData.ForceInitialize()
            .OptionsSelection.EnableAppearanceFocusedCell = False
            If pSelID <> Nothing Then
                ' The search starts at row handle 0, the initial value of intIDFound, and matches
                ' the ID column's display text. Integer.MinValue is what comes back when no row
                ' matches.
                intIDFound = .LocateByDisplayText(intIDFound, .Columns("ID"), pSelID)
                If intIDFound <> Integer.MinValue Then
                    .FocusedRowHandle = intIDFound
                    gvGrid_FocusedRowChanged(Nothing, Nothing)
                End If
            End If
        End With
        ' The ID editor is locked after every reload and is only opened again by bbiNeu.
        ucnTabelleID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors. A negative handle (no row, or a group row) clears
    ''' them instead, and the Else branch is the only place the row is read.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        With gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                ClearGroupBoxControlsValue(gcMain)
            Else
                ucnTabelleID.Value = .Item("ID").ToString
                uctTabelleNummer.Value = .Item("NUMMER").ToString
                uctTabelleKurz.Value = .Item("KURZ").ToString
                uctTabelleLang.Value = .Item("LANG").ToString
                ucnTabelleLDNR.Value = .Item("LDNR").ToString
                uccTabelleUnzulassig.ValueChecked = .Item("UNZULASSIG")
                uccTabelleStandart.ValueChecked = .Item("STANDART")
                ' The lookup gets its ID plus both short and long text, which is why the query
                ' selects T_OBRINO_MASSNAHMEN_LANG even though that column stays hidden.
                uchMassnahmenart.ValueFill(.Item("ID_T_OBRINO_MASSNAHMEN").ToString, .Item("T_OBRINO_MASSNAHMEN_KURZ").ToString, .Item("T_OBRINO_MASSNAHMEN_LANG").ToString)
            End If
        End With
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Starts an insert by proposing the next ID as MAX(ID)+1, or 1 for an empty table. For
    ''' example, existing IDs 1, 2 and 7 give 8.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strSQL_DEL As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ClearGroupBoxControlsValue(gcMain)
        strSQL_DEL = " SELECT " &
                     " CASE WHEN " &
                     " MAX(T_OBRINO_MERKMAL.ID) IS NULL THEN 1 " &
                     "ELSE MAX(T_OBRINO_MERKMAL.ID)+1 END AS NEW_ID " &
                     " FROM T_OBRINO_MERKMAL "
        ucnTabelleID.Value = C_Data.Table(strSQL_DEL).Rows(0).Item("NEW_ID")
        ' The proposed ID can still be overwritten by the user; UniqueID rejects it on save if it
        ' already exists.
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: required fields, the duplicate KURZ check, the duplicate ID check,
    ''' the write, the STANDART reset, and finally a reload that refocuses the saved row.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intRowId As Integer

        If RequiredCheckDX("", gcMain) = True Then
            If UniqueValue() = True Then
                C_MssgBox.Meldung("FE-SD-01{" & uchMassnahmenart.ValueCaption & "," & uctTabelleKurz.ValueCaption & "}", ucMssgBoxTyp.Exclamation)
                uctTabelleKurz.Focus()
                Return
            End If
            If UniqueID() = True Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exclamation)
                ucnTabelleID.Focus()
                Return
            End If
            If bbiNeu.Tag = "NEW" Then
                ' The insert only creates the row with its key and the columns used by the
                ' duplicate check. ExecuteFormatSQL below then writes every mapped editor to the
                ' row found by ID, for both new and edited rows.
                C_Data.ExecuteSQL("INSERT INTO T_OBRINO_MERKMAL (ID,KURZ,ID_T_OBRINO_MASSNAHMEN,UNZULASSIG) VALUES (@ID,@KURZ,@ID_T_OBRINO_MASSNAHMEN,@UNZULASSIG) ",
                                  C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                                  C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                  C_Data.ParBindInt32("ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart.ValueID),
                                  C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))
                intRowId = ucnTabelleID.Value
            Else
                intRowId = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If
            LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_MERKMAL", "ID", intRowId, {{"ID", ucnTabelleID}, {"NUMMER", uctTabelleNummer}, {"KURZ", uctTabelleKurz}, {"LANG", uctTabelleLang},
                                                                         {"LDNR", ucnTabelleLDNR},
                                                                         {"ID_T_OBRINO_MASSNAHMEN", uchMassnahmenart}, {"STANDART", uccTabelleStandart},
                                                                         {"UNZULASSIG", uccTabelleUnzulassig}})

            ' Keeps at most one row flagged STANDART: when the saved row is flagged, every other
            ' row is cleared.
            If uccTabelleStandart.ValueChecked = True Then
                C_Data.ExecuteSQL("UPDATE T_OBRINO_MERKMAL SET STANDART = 0 WHERE ID <> " & intRowId)
            End If
            EnableButtons(True)
            RefreshGrid(intRowId)
            isChange = True
        End If

    End Sub

    ''' <summary>
    ''' Deletes the focused row, then works out which row now takes the focus so RefreshGrid can
    ''' reselect it. The ID is 0 when the grid is left empty.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim intID As Integer

        intID = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        If Delete(intID) Then
            isChange = True
            gvData.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid move its focus after the local row delete before the new
            ' focused row is read.
            Application.DoEvents()

            With gvData.GetDataRow(gvData.FocusedRowHandle)
                If gvData.FocusedRowHandle < 0 Then
                    intID = 0
                Else
                    intID = .Item("ID").ToString
                End If
            End With

            RefreshGrid(intID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Takes a comma-separated ID list, which is a single ID when called from bbiLoschen. Each ID
    ''' is deleted in its own transaction. A failure rolls back that delete, shows the error text
    ''' and returns False. A "No" at the confirmation returns False without touching the database.
    ''' </summary>
    Private Function Delete(IDs As String) As Boolean
        Dim lstID() As String
        Dim intInd As Integer
        Dim Err As Exception

        Delete = True
        If Delete = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Warning_2Button, "", "") = MsgBoxResult.Yes Then
                lstID = Split(IDs, ",")
                For i = 0 To UBound(lstID)
                Next
                If Delete = True Then
                    For intInd = 0 To UBound(lstID)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("DELETE FROM T_OBRINO_MERKMAL WHERE ID=0" & lstID(intInd))
                            Delete = True
                            C_Data.Commit()
                        Catch Err
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf &
                                Err.Message & "}", ucMssgBoxTyp.Exclamation, "", "")
                            C_Data.Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                Delete = False
            End If
        End If
    End Function

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Throws away the edit by refilling the editors from the focused row and relocking the ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True

        EnableButtons(True)
    End Sub


    ''' <summary>
    ''' Blocks leaving the current grid row while the close button is disabled, which ties grid
    ''' navigation to the button state set by EnableButtons.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' While Save is enabled, closing asks first. Yes runs the save and keeps the form open if Save
    ''' is still enabled afterwards, meaning validation stopped it. No discards the edit, and Cancel
    ''' keeps the form open. The grid layout is stored only when closing goes ahead.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    'Speichern
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        SaveFormDX(Me, gcData)

    End Sub

    ''' <summary>
    ''' Returns True when another row already has the same KURZ, the same Massnahme (both NULL also
    ''' counts as the same) and the same UNZULASSIG flag. While editing, the row being edited is
    ''' excluded by its ID.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        Dim strFind_ID As String
        Dim strFind_Kurz As String
        Dim strSQL_DEL As String

        UniqueValue = False
        ' An empty KURZ, or no focused row at all (for example an empty table), skips the query
        ' and reports no duplicate.
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Return False
        If bbiNeu.Tag = "NEW" Then
            strFind_ID = ""
        Else
            strFind_ID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If
        ' Single quotes are doubled because KURZ is embedded in the SQL text as a literal; O'Neil
        ' becomes O''Neil.
        strFind_Kurz = Replace(uctTabelleKurz.Value, "'", "''")

        strSQL_DEL = "SELECT COUNT(TBL.KURZ) AS POCET " &
                        " FROM T_OBRINO_MERKMAL  TBL " &
                        "WHERE TBL.KURZ ='" & strFind_Kurz & "' AND TBL.ID_T_OBRINO_MASSNAHMEN " & If(uchMassnahmenart.ValueID = "", " IS NULL", " =" & CInt(uchMassnahmenart.ValueID)) & " AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked = True, 1, 0) & strFind_ID

        ' The count converts to Boolean, so any count above zero means True.
        UniqueValue = C_Data.Table(strSQL_DEL).Rows(0).Item("POCET")

    End Function

    ''' <summary>
    ''' Returns True when the entered ID is already used by another row. The same empty-value,
    ''' focused-row and edit-mode exclusions apply as in UniqueValue.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim strFind_ID As String
        Dim strSQL_DEL As String

        UniqueID = False
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Return False
        If bbiNeu.Tag = "NEW" Then
            strFind_ID = ""
        Else
            strFind_ID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        End If


        strSQL_DEL = "SELECT COUNT(TBL.ID) AS POCET " &
                        " FROM T_OBRINO_MERKMAL TBL " &
                        " WHERE TBL.ID =" & CInt(ucnTabelleID.Value) & strFind_ID

        UniqueID = C_Data.Table(strSQL_DEL).Rows(0).Item("POCET")

    End Function

#Region "Tlacitka"
    ''' <summary>
    ''' One handler serves all seven export buttons; the clicked item passed to c_grid.Export
    ''' selects the format.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcData, Text, 1)
    End Sub
#End Region

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' A double click enters edit mode only when Bearbeiten is enabled and visible, and only when
    ''' the click lands on a data row rather than a header or empty space.
    ''' </summary>
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = sender
            Dim pt As Drawing.Point = view.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Refills the editors whenever the row count changes while a data row is focused, for example
    ''' after a reload or a local delete.
    ''' </summary>
    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Every character other than the digits 0 to 9 is marked handled, so only digits reach the
    ''' Nummer field.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

            Case Else : e.Handled = True
        End Select

    End Sub

End Class
