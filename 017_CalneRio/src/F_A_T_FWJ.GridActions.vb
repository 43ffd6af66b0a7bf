' Maintains the T_FWJ records through a grid that lists the rows and a set of editor controls that
' show and edit the focused row. RefreshGrid loads the grid and refocuses a given ID, and each
' focus change copies that row into the editors. New and Bearbeiten enter edit mode, with
' bbiNeu.Tag set to "NEW" only for an insert. Speichern then checks the entries, writes them and
' reloads the grid on the saved ID. Closing the form, leaving a row and double-clicking all depend
' on which ribbon buttons are enabled.
Imports LanviVo
Imports CalbeTra.C_Str
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports JalviVia.C_PrintXtra

Partial Public Class F_A_T_FWJ
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Rebuilds the grid and, when pSelID is not 0, focuses the row with that ID. Pass 0 to leave
    ''' the focus where the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)

#Region "Beschriftung"
        gcFWJ.DataSource = Table("wfp_T_FWJ_SEL")
        With gvFWJ
            For i As Integer = 0 To .Columns.Count - 1
                ' Column headers take their caption from the matching editor so that grid and form
                ' use the same labels. Every column that is not listed here is hidden.
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "DATE_FROM"
                        .Columns(i).Caption = ucdDateFrom.ValueCaption
                    Case "DATE_TO"
                        .Columns(i).Caption = ucdDateTo.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvFWJ.ClearGrouping()
        gcFWJ.ForceInitialize()
        gvFWJ.OptionsSelection.EnableAppearanceFocusedCell = False
#End Region

#Region "Refresh nach dem Editieren oder nach der Änderung"
        If pSelID <> 0 Then
            Dim pRowHandle As Integer
            ' The search starts at row handle 0, because pRowHandle is still 0 here. An ID that is
            ' not found gives Integer.MinValue, the grid's invalid handle, and the focus then
            ' stays unchanged.
            pRowHandle = gvFWJ.LocateByDisplayText(pRowHandle, gvFWJ.Columns("ID"), pSelID)
            If pRowHandle <> Integer.MinValue Then
                gvFWJ.FocusedRowHandle = pRowHandle
                ' Called directly so the editors are reloaded even when the focused handle was
                ' already this row.
                gvFWJ_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
#End Region

        ' The ID editor stays locked outside insert mode, and only bbiNeu unlocks it.
        ucnID.ValueLock = True

    End Sub
    Private Sub gvFWJ_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvFWJ.FocusedRowChanged

        Dim Row As DataRow = gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)

        ' A negative handle means no data row is focused, so the editors are cleared and Row is
        ' not read.
        If gvFWJ.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            uctNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""

            ucdDateFrom.Value = ""
            ucdDateTo.Value = ""

            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = Row("ID").ToString
            uctNummer.Value = Row("NUMMER").ToString
            uctKurz.Value = Row("KURZ").ToString
            uctLang.Value = Row("LANG").ToString
            ucnLDNR.Value = Row("LDNR").ToString

            ucdDateFrom.Value = Row("DATE_FROM")
            ucdDateTo.Value = Row("DATE_TO")

            ' The flag columns are converted with CBool, so 0 unchecks the box and any other
            ' number checks it.
            uccUnzulassig.ValueChecked = CBool(Row("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(Row("STANDART"))
        End If
        Row = Nothing

        EnableButtons(True)

    End Sub
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        ' The "NEW" tag switches Speichern, UniqueKurz and UniqueID to insert behaviour.
        ' Bearbeiten, Speichern and Abbrechen reset it to "".
        bbiNeu.Tag = "NEW"

        ' Proposes the highest existing ID plus one, or 1 when the table is empty. With IDs 1, 2
        ' and 5 the result is 6. The user may still change the value, and UniqueID checks it
        ' again.
        Dim SELECT_SQL = "SELECT " &
              "CASE WHEN MAX(T_FWJ.ID) IS NULL THEN 1 ELSE MAX(T_FWJ.ID)+1 END AS NEW_ID " &
              "FROM T_FWJ "
        ucnID.Value = Table(SELECT_SQL).Rows(0).Item("NEW_ID")

        uctNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""

        ucdDateFrom.Value = ""
        ucdDateTo.Value = ""

        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ucnID.ValueLock = False

        uctNummer.Focus()

    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = ""

        uctNummer.Focus()

    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim pSelID As Integer
        ' In edit mode pSelID is the focused row's ID, and the UPDATE below targets that ID.
        If gvFWJ.FocusedRowHandle >= 0 Then
            pSelID = Nz(gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)("ID").ToString)
        End If

        If Not RequiredCheckDX("", gcForstWJ) Then
            Exit Sub
        End If

        ' The checks run in a fixed order: short name, then ID, then date range. The first one
        ' that fails moves the focus and stops the save.
        If UniqueKurz() Then
            'Datensatz existiert bereits
            Meldung("FE-GL-05")
            uctKurz.Focus()

            Exit Sub
        End If

        If UniqueID() Then
            'Datensatz existiert bereits
            Meldung("FE-GL-03")
            ucnID.Focus()

            Exit Sub
        End If

        ' The start date must be strictly earlier than the end date. Equal dates are rejected.
        If ucdDateFrom.ValueDate >= ucdDateTo.ValueDate Then
            Meldung("FE-GL-43{" & ucdDateFrom.ValueCaption & "}{" & ucdDateTo.ValueCaption & "}")
            ucdDateFrom.Focus()

            Exit Sub
        End If

        ' An insert first creates the row with only ID, KURZ and the two dates through the stored
        ' procedure. The remaining fields are then written by the same ExecuteFormatSQL call that
        ' edits use, applied to the new ID.
        If bbiNeu.Tag = "NEW" Then
            Dim FUNGIRT_INS = "wfp_T_FWJ_INS"
            Dim INS_FUEGIRT_PAR = {ParBindInt32("ID", ucnID.Value),
                                   ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                                   ParBindDate("DATE_FROM", ucdDateFrom.ValueDate),
                                   ParBindDate("DATE_TO", ucdDateTo.ValueDate)}
            Table(FUNGIRT_INS, INS_FUEGIRT_PAR)

            pSelID = ucnID.Value
        End If

        'Felder formatieren und Statement erstellen
        Dim aTable = "T_FWJ"
        Dim aID = "ID"
        Dim aSelID = CStr(pSelID)

        ' Pairs each column name with the editor that supplies its value.
        Dim aFelder = {{"NUMMER", uctNummer},
                       {"KURZ", uctKurz},
                       {"LANG", uctLang},
                       {"DATE_FROM", ucdDateFrom},
                       {"DATE_TO", ucdDateTo},
                       {"LDNR", ucnLDNR},
                       {"STANDART", uccStandart},
                       {"UNZULASSIG", uccUnzulassig}}

        LanviVo.C_Layout.ExecuteFormatSQL(aTable, aID, aSelID, aFelder)
        pSelID = CInt(aSelID)

        ' Only one row may be the standard. Saving a row with the box checked clears STANDART on
        ' every other row.
        If uccStandart.ValueChecked Then
            ExecuteSQL("UPDATE T_FWJ SET STANDART = 0 " &
                "WHERE ID <> " & pSelID)
        End If

        bbiNeu.Tag = ""
        EnableButtons(True)
        ' Reloads the grid and refocuses the saved row.
        RefreshGrid(pSelID)

    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        ' The ID is taken from the focused row, and the local row is removed only when
        ' C_Delete.T_FWJ returns True.
        Dim pSelID = CInt(gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)("ID").ToString)

        If C_Delete.T_FWJ(pSelID) Then
            gvFWJ.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal before the newly focused row is read. When no row
            ' is left, pSelID becomes 0 and RefreshGrid keeps its own focus.
            Application.DoEvents()

            Dim Row As DataRow = gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)
            If gvFWJ.FocusedRowHandle < 0 Then
                pSelID = 0
            Else
                pSelID = CInt(Row("ID").ToString)
            End If
            Row = Nothing

            RefreshGrid(pSelID)
            EnableButtons(True)
        End If

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        bbiNeu.Tag = ""
        gvFWJ_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)

    End Sub
    Private Sub gvFWJ_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvFWJ.BeforeLeaveRow
        ' The focus is held on the current row whenever bbiClose is disabled.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub F_A_T_FWJ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' An enabled Speichern button is taken as a sign of unsaved entries. After Yes, a save
        ' that left the button enabled cancels the closing so the entries are kept. No discards
        ' them through Abbrechen.
        If bbiSpeichern.Enabled Then
            Select Case SaveQuestion()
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

        ' The grid layout is stored each time the form really closes.
        SaveFormDX(Me, gcFWJ)

    End Sub
    ''' <summary>
    ''' Returns True when another row already has the same KURZ with the same UNZULASSIG flag. For
    ''' example, "A" with the flag unchecked conflicts with an existing "A" whose UNZULASSIG is 0.
    ''' The COUNT is converted to Boolean, so any count above 0 gives True.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        UniqueKurz = False
        ' An empty short name, or a grid without a focused row, is never reported as a duplicate,
        ' and this also holds in insert mode.
        If uctKurz.Value = "" Or gvFWJ.FocusedRowHandle < 0 Then
            Exit Function
        End If

        Dim Exclude As String
        If bbiNeu.Tag = "NEW" Then
            Exclude = ""
        Else
            Exclude = " AND T_FWJ.ID <> " & gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)("ID").ToString
        End If

        UniqueKurz = Table("SELECT COUNT(T_FWJ.KURZ) AS POCET " &
            " FROM T_FWJ " &
             " WHERE T_FWJ.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_FWJ.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
            Exclude).Rows(0)("POCET")

    End Function
    ''' <summary>
    ''' Reports a duplicate as soon as the value changes. Speichern repeats the same check.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            'Datensatz existiert bereits
            Meldung("FE-GL-05")
            uctKurz.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the entered ID already belongs to a row. In edit mode the focused row's
    ''' own ID is excluded, and an empty ID gives False.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False
        If ucnID.Value = "" Then
            Exit Function
        End If

        Dim Exclude As String
        If bbiNeu.Tag = "NEW" Then
            Exclude = ""
        Else
            Exclude = " AND T_FWJ.ID <> " & gvFWJ.GetDataRow(gvFWJ.FocusedRowHandle)("ID").ToString
        End If

        UniqueID = Table("SELECT COUNT(T_FWJ.ID) AS POCET " &
            " FROM T_FWJ " &
             " WHERE T_FWJ.ID =" & ucnID.Value &
            Exclude).Rows(0)("POCET")

    End Function
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            'Datensatz existiert bereits
            Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub
    ''' <summary>
    ''' All seven export buttons share this handler, and e.Item tells c_grid.Export which format was
    ''' chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXlS.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(gcFWJ, gvFWJ, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcFWJ, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
    Private Sub gvFWJ_DoubleClick(sender As Object, e As EventArgs) Handles gvFWJ.DoubleClick
        ' A double-click starts editing only when editing is currently allowed and its button is
        ' shown.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            ' The hit test limits this to clicks on a data row, so clicks on headers or empty
            ' space are ignored.
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvFWJ_RowCountChanged(sender As Object, e As EventArgs) Handles gvFWJ.RowCountChanged
        ' sender is late-bound here. The editors are reloaded only when a data row is focused
        ' after the row count changes.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvFWJ_FocusedRowChanged(gvFWJ, Nothing)
        End If
    End Sub
End Class
