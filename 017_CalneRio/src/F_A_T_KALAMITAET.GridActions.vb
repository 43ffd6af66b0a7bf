' Edits T_KALAMITAET records in a grid. The grid is loaded from the wfp_T_KALAMITAET_SEL
' procedure, and focusing a row copies its values into the edit controls. The New, Edit, Save,
' Delete and Cancel ribbon buttons switch the form between browse and edit mode through
' EnableButtons. bbiNeu.Tag set to "NEW" marks an insert rather than an update, and is read by the
' save and both uniqueness checks. A save checks required fields and the uniqueness of KURZ and
' ID, writes the row, then reloads the grid and refocuses the saved ID.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_A_T_KALAMITAET
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    ' Data functions
    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------

    Private Sub RefreshGrid(pSelID As Integer)

        ' Starts at 0, so LocateByDisplayText below searches from the first row.
        Dim lRowHandle As Integer

        ' Every refresh rebinds the grid to a new result of the selection procedure, so captions
        ' and visibility are applied again each time.
        gcKalamitaet.DataSource = C_Data.Table("wfp_T_KALAMITAET_SEL")

        With gvKalamitaet

            For ii = 0 To .Columns.Count - 1

                ' Captions are copied from the matching edit controls so grid headers and edit
                ' labels agree; any other returned column is hidden.
                Select Case .Columns(ii).FieldName

                    Case "ID"
                        .Columns(ii).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(ii).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(ii).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(ii).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(ii).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(ii).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(ii).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(ii).Visible = False
                End Select

            Next

        End With

        ' Removes user grouping so the view is a flat list and the located handle below is a data
        ' row.
        gvKalamitaet.ClearGrouping()

        ' Makes the grid load its data now, so rows can be located straight after rebinding.
        Me.gcKalamitaet.ForceInitialize()

        gvKalamitaet.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 means nothing to select. Example: RefreshGrid(7) looks for the display
        ' text "7" in the ID column.
        If pSelID <> 0 Then
            lRowHandle = gvKalamitaet.LocateByDisplayText(lRowHandle, gvKalamitaet.Columns("ID"), CStr(pSelID))
            ' LocateByDisplayText returns Integer.MinValue when no row matches, and focus is then
            ' left alone.
            If Not lRowHandle = Integer.MinValue Then
                gvKalamitaet.FocusedRowHandle = lRowHandle
                ' Called directly so the edit controls refill even when the focused handle is
                ' unchanged and the event would not fire.
                gvKalamitaet_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID control is locked again after every refresh; only bbiNeu unlocks it.
        Me.ucnID.ValueLock = True

    End Sub

    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    ' ITEM ClICK
    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------

    Private Sub gvKalamitaet_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvKalamitaet.FocusedRowChanged

        Dim lRowData As DataRow


        ' For a negative handle this row is not used; the branch below checks the handle first.
        lRowData = Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)


        ' A negative handle means no data row is focused, for example an empty grid, so every
        ' control is cleared.
        If Me.gvKalamitaet.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = lRowData("ID").ToString
            ucnNummer.Value = lRowData("NUMMER").ToString
            uctKurz.Value = lRowData("KURZ").ToString
            uctLang.Value = lRowData("LANG").ToString
            ucnLDNR.Value = lRowData("LDNR").ToString
            ' The flag columns hold 1 or 0, which CBool turns into checked or unchecked.
            uccUnzulassig.ValueChecked = CBool(lRowData("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(lRowData("STANDART"))
        End If

        lRowData = Nothing

        ' Any focus change returns the buttons to browse mode.
        Call EnableButtons(True)

    End Sub

    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    ' ITEM ClICK
    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        ' Switches to edit mode before the controls are filled.
        Call EnableButtons(False)

        ' Read by save, UniqueKurz and UniqueID to choose insert and to skip excluding the focused
        ' row.
        Me.bbiNeu.Tag = "NEW"

        ' Proposes the next ID as the current maximum plus one, or 1 for an empty table. Example:
        ' IDs 1, 2 and 5 give 6.
        Dim lSQLstring As String =
            " SELECT " &
            " CASE WHEN " &
            " MAX(T_KALAMITAET.ID) IS NULL" &
            " THEN 1 ELSE" &
            " MAX(T_KALAMITAET.ID)+1 END AS NEW_ID " &
            " FROM T_KALAMITAET "

        ucnID.Value = CStr(C_Data.Table(lSQLstring).Rows(0).Item("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Only new records unlock the ID, so the proposal can be overwritten; UniqueID then checks
        ' the typed value.
        ucnID.ValueLock = False
        ucnID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        Call EnableButtons(False)

        ' An empty tag makes save update the focused row; the ID stays locked.
        Me.bbiNeu.Tag = ""
        Me.ucnNummer.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim lID As Integer

        ' When required fields are missing nothing is written and the form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then

            ' Both duplicate checks run before any write. A failure shows a message, focuses the
            ' offending control and leaves edit mode active.
            If UniqueKurz() Then
                Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.allOkCancel, "", "")
                Me.uctKurz.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.allOkCancel, "", "")
                Me.ucnID.Focus()
                Exit Sub
            End If

            If Me.bbiNeu.Tag = "NEW" Then

                Dim lStrSQL As String = "wfp_T_KALAMITAET_INS"
                ' A blank LDNR is sent as Nothing, and the checkboxes are sent as "1" or "0" into
                ' decimal(1,0) parameters.
                Dim lSqlPar As Microsoft.Data.SqlClient.SqlParameter() = {
                    C_Data.ParBindInt32("ID", Me.ucnID.Value),
                    C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, Me.ucnNummer.Value),
                    C_Data.ParBindNVarCh("KURZ", Me.uctKurz.ValueMaxLenght, Me.uctKurz.Value),
                    C_Data.ParBindNVarCh("LANG", Me.uctLang.ValueMaxLenght, Me.uctLang.Value),
                    C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(Me.ucnLDNR.Value = "", Nothing, Me.ucnLDNR.Value))),
                    C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(Me.uccStandart.ValueChecked, 1, 0))),
                    C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(Me.uccUnzulassig.ValueChecked, 1, 0)))
                    }

                Call C_Data.Table(lStrSQL, lSqlPar)

                ' The new ID is kept so the grid can refocus the inserted row.
                lID = CInt(ucnID.Value)

            Else

                ' Updates are keyed on the focused row's stored ID, not on the ID control.
                lID = CInt(Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)("ID").ToString)

                ' Each pair maps a column to its edit control; for KURZ the text value is passed
                ' instead of the control.
                Call LanviVo.C_Layout.ExecuteFormatSQL(
                    "T_KALAMITAET", "ID", lID,
                    {
                    {"ID", ucnID},
                    {"NUMMER", ucnNummer},
                    {"KURZ", uctKurz.Value},
                    {"LANG", uctLang},
                    {"LDNR", ucnLDNR},
                    {"STANDART", uccStandart},
                    {"UNZULASSIG", uccUnzulassig}
                    })

                ' Keeps a single default row: checking STANDART clears the flag on every other ID.
                If uccStandart.ValueChecked Then
                    Call C_Data.ExecuteSQL("UPDATE T_KALAMITAET SET STANDART = 0 WHERE ID <> " & lID)
                End If

            End If

            ' Clearing the tag and refreshing with lID focuses the saved row and reloads its
            ' values into the controls.
            Me.bbiNeu.Tag = ""
            Call EnableButtons(True)
            Call RefreshGrid(lID)

        End If

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim lRowHandle As Integer
        Dim lRowData As DataRow

        ' Despite its name, this variable holds the record's ID, which is what the delete routine
        ' takes.
        lRowHandle = CInt(Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)("ID").ToString)

        ' The grid row is removed only when the delete routine returns True.
        If C_Delete.T_KALAMITAET(CStr(lRowHandle)) Then

            ' Deleting the bound DataRow removes it from the view; DoEvents lets the grid settle
            ' its new focus before it is read.
            Me.gvKalamitaet.GetFocusedDataRow.Delete()
            Application.DoEvents()

            lRowData = Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)
            ' With no row left in focus, 0 is passed so RefreshGrid selects nothing.
            If Me.gvKalamitaet.FocusedRowHandle < 0 Then
                lRowHandle = 0
            Else
                lRowHandle = CInt(lRowData("ID").ToString)
            End If
            lRowData = Nothing

            Call RefreshGrid(lRowHandle)
            Call EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Cancel throws away edits by refilling the controls from the focused row through the
        ' focus handler.
        Me.bbiNeu.Tag = ""
        Call gvKalamitaet_FocusedRowChanged(Nothing, Nothing)

        Me.ucnID.ValueLock = True
        Call EnableButtons(True)


    End Sub

    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    ' VIEW
    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------

    Private Sub gvKalamitaet_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKalamitaet.BeforeLeaveRow
        ' The user can move to another row only while bbiClose is enabled.
        e.Allow = Me.bbiClose.Enabled

    End Sub

    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    ' FORM
    ' ----------------------------------------------------------------------------
    ' ----------------------------------------------------------------------------
    Private Sub F_A_T_KALAMITAET_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button is taken to mean unsaved edits.
        If bbiSpeichern.Enabled Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22")

                Case MsgBoxResult.Yes

                    ' If Save is still enabled afterwards, the save did not complete (for example
                    ' a failed check), so closing is cancelled.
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

        ' The grid layout is saved only when closing goes ahead.
        C_Position.SaveFormDX(Me, {gcKalamitaet})

    End Sub

    Private Function UniqueKurz() As Boolean

        Dim lSubStr As String


        UniqueKurz = False

        ' Returns False (no conflict) for a blank KURZ or when no row is focused, so with an empty
        ' grid no check runs.
        If Me.uctKurz.Value = "" Or gvKalamitaet.FocusedRowHandle < 0 Then Exit Function

        If Me.bbiNeu.Tag = "NEW" Then
            lSubStr = ""
        Else

            ' In edit mode the row being edited is excluded so it does not count against itself.
            lSubStr = " AND T_KALAMITAET.ID <> " & Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)("ID").ToString

        End If

        ' KURZ only has to be unique among rows with the same UNZULASSIG value. Single quotes are
        ' doubled, so A'B is matched as 'A''B'.
        Dim lStr As String =
            "SELECT COUNT(T_KALAMITAET.KURZ) AS POCET " &
            " FROM T_KALAMITAET " &
            " WHERE T_KALAMITAET.KURZ ='" & Replace(Me.uctKurz.Value, "'", "''") & "'" &
                " AND T_KALAMITAET.UNZULASSIG = " & IIf(Me.uccUnzulassig.ValueChecked, 1, 0) &
                lSubStr

        ' Any nonzero count becomes True, which means a duplicate exists.
        UniqueKurz = CBool(C_Data.Table(lStr).Rows(0).Item("POCET"))


    End Function

    ''' <summary>
    ''' Gives the same warning as save as soon as the value changes.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged

        If UniqueKurz() Then
            Call C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.allOkCancel, "", "")
            Me.uctKurz.Focus()
            Exit Sub
        End If

    End Sub

    Private Function UniqueID() As Boolean

        Dim lSubStr As String

        UniqueID = False

        If Me.ucnID.Value = "" Or gvKalamitaet.FocusedRowHandle < 0 Then Exit Function

        ' Non-numeric text skips the check, since the ID is placed unquoted in the query.
        If Not IsNumeric(Me.ucnID.Value) Then Exit Function

        If Me.bbiNeu.Tag = "NEW" Then
            lSubStr = ""
        Else

            lSubStr = " AND T_KALAMITAET.ID <> " & Me.gvKalamitaet.GetDataRow(Me.gvKalamitaet.FocusedRowHandle)("ID").ToString

        End If

        Dim lStr As String =
            "SELECT COUNT(T_KALAMITAET.ID) AS POCET " &
            " FROM T_KALAMITAET " &
            " WHERE T_KALAMITAET.ID =" & Me.ucnID.Value & lSubStr

        ' Example: in new mode, typing 6 while row 6 exists gives a count of 1, so True.
        UniqueID = CBool(C_Data.Table(lStr).Rows(0).Item("POCET"))


    End Function


    ''' <summary>
    ''' Warns about a taken ID as soon as the value changes, not only on save.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged

        If UniqueID() Then
            Call C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.allOkCancel, "", "")
            Me.ucnID.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A single handler serves every export button; the clicked item is passed on so the shared
    ''' routine knows which one was used.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(Me.gcKalamitaet, Me.gvKalamitaet, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form caption is passed along with the grid for the preview.
        C_PrintXtra.DruckPreview(Me.gcKalamitaet, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        ' Opens the export menu at the cursor.
        pmExport.ShowPopup(MousePosition)

    End Sub


    Private Sub gvKalamitaet_DoubleClick(sender As Object, e As EventArgs) Handles gvKalamitaet.DoubleClick

        Dim lGridControl As GridControl
        Dim lGridView As GridView
        Dim lPoint As Point
        Dim lHitInfoRow As Boolean

        ' Double-click editing works only while the Edit button is enabled and visible.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then

            lGridView = CType(sender, GridView)
            lGridControl = lGridView.GridControl
            ' MousePosition is in screen coordinates and is converted to grid client coordinates.
            ' InRow leaves out headers and empty space.
            lPoint = lGridControl.PointToClient(MousePosition)
            lHitInfoRow = lGridView.CalcHitInfo(lPoint).InRow

            If lHitInfoRow Then
                bbiBearbeiten.PerformClick()
            End If

        End If

    End Sub

    Private Sub gvKalamitaet_RowCountChanged(sender As Object, e As EventArgs) Handles gvKalamitaet.RowCountChanged
        ' sender is used late-bound. When a data row is focused after the row count changes, the
        ' controls are refilled to match it.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvKalamitaet_FocusedRowChanged(gvKalamitaet, Nothing)
        End If
    End Sub

End Class
