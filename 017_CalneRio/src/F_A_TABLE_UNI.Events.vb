' Drives an edit form for the single table named in tbl_Name. The table's schema sets up the
' editors, and its rows are listed in gvData, with the focused row mirrored into the editors in
' gcMain. EnableButtons switches between browse mode (grid active, editors locked) and edit mode
' (editors active, only Save and Cancel enabled), and New, Edit, Save, Cancel and Delete move
' between the two. bbiNeu.Tag holds "NEW" while a row is being added and "" while one is edited;
' saving and both uniqueness checks branch on it. RefreshGrid selects only the columns that
' InitTableFields has put into tbl_Columns, so InitTableFields must succeed first.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.c_grid
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports ObraBex
Imports ObraBex.EventArguments
Imports ObraBex.ucControls
Imports DorlaVex.C_Data
Imports JalviVia.C_PrintXtra
Imports DevExpress.XtraBars.Ribbon
Imports JalviVia
Imports System.ComponentModel

Partial Public Class F_A_TABLE_UNI
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " INIT  "

    ''' <summary>
    ''' Reads the column list of tbl_Name from information_schema and appends each name in upper
    ''' case to tbl_Columns. IS_REQUIRED is 1 when IS_NULLABLE is NO or NEIN. It returns False after
    ''' an error message when the query finds no columns or when any of the seven standard columns
    ''' is absent; otherwise it returns True.
    ''' </summary>
    Private Function InitTableFields() As Boolean
        Dim tbl As DataTable = Table("SELECT  COLUMN_NAME,DATA_TYPE,CHARACTER_MAXIMUM_LENGTH, CASE WHEN UPPER(IS_NULLABLE) IN ('NO','NEIN') THEN 1 ELSE 0 END IS_REQUIRED FROM information_schema.columns  WHERE TABLE_NAME = '" & tbl_Name & "' ")
        If tbl.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Aktion ist nicht möglich. Ungültige Tabelle [" & tbl_Name & "]", ucMssgBoxTyp.omtFehler)
            Return False
        End If
        For i As Integer = 0 To tbl.Rows.Count - 1
            tbl_Columns.Add(tbl.Rows(i).Item("COLUMN_NAME").ToString.ToUpper)

            ' Erforderer Feldlenge festlegen 
            Select Case tbl.Rows(i).Item("COLUMN_NAME").ToString
                ' In VB a Case never falls through, so ID, LDNR, STANDART and UNZULASSIG each
                ' match an empty branch and leave their editors untouched.
                Case "ID"
                Case "LDNR"
                Case "STANDART"
                Case "UNZULASSIG"
                Case "NUMMER"
                    ' information_schema gives a NULL maximum length for columns that are not
                    ' character types, so such a column locks its editor instead of setting a
                    ' length limit.
                    If IsDBNull(tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")) Then
                        uctTabelleNummer.ValueLock = True
                    Else
                        uctTabelleNummer.ValueMaxLenght = tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")
                    End If
                    uctTabelleNummer.ValueRequired = tbl.Rows(i).Item("IS_REQUIRED")
                Case "KURZ"
                    If IsDBNull(tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")) Then
                        uctTabelleKurz.ValueLock = True
                    Else
                        uctTabelleKurz.ValueMaxLenght = tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")
                    End If
                    uctTabelleKurz.ValueRequired = tbl.Rows(i).Item("IS_REQUIRED")
                Case "LANG"
                    If IsDBNull(tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")) Then
                        uctTabelleLang.ValueLock = True
                    Else
                        uctTabelleLang.ValueMaxLenght = tbl.Rows(i).Item("CHARACTER_MAXIMUM_LENGTH")
                    End If
                    uctTabelleLang.ValueRequired = tbl.Rows(i).Item("IS_REQUIRED")
                Case Else
                    ' nicht vom Form untersuetzte Numme 
            End Select

        Next
        ' Tabelle wird in "tbl_Columns" auf Vorhandensein standart Felder ueberprueft  
        ' wenn nicht "Fehlermeldung" und Form wird nicht geoeffnet  
        Dim bol_col As New List(Of String) From {"ID", "NUMMER", "KURZ", "LANG", "LDNR", "STANDART", "UNZULASSIG"} ' Vergleichecollection 
        ' Runs after the loop, so a missing column is reported only once every existing column has
        ' configured its editor.
        For i As Integer = 0 To bol_col.Count - 1
            If Not tbl_Columns.Contains(bol_col(i)) Then
                C_MssgBox.ucMssgBox("Aktion ist nicht möglich. Spalte fehlt [" & bol_col(i) & "] ", ucMssgBoxTyp.omtFehler)
                Return False
            End If
        Next
        ' UniqueColum bestimmen 
        If uctTabelleNummer.ValueRequired Then
            tbl_columnUNQ = "NUMMER"
        ElseIf uctTabelleKurz.ValueRequired Then
            tbl_columnUNQ = "KURZ"
        End If
        Return True

    End Function

    ''' <summary>
    ''' pValue True means browse mode: New, Edit, Delete, Close, Export and Print are available.
    ''' False means edit mode: only Save and Cancel stay enabled, and the gcMain editors are enabled
    ''' through the inverted flag.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and Delete also need a writable form (bolReadOnly False) and a focused data row
        ' (handle 0 or more).
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        ' Onupdate CHECK 
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)

        ' Focus na Grid 
        If pValue Then gvData.Focus()

    End Sub

    ''' <summary>
    ''' Reloads every column in tbl_Columns, sorted by the first column, and takes each caption from
    ''' its editor. Columns the form has no editor for are hidden. The row whose ID matches pSelID
    ''' is then refocused.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim Sql As String = "SELECT " & Join(tbl_Columns.ToArray(), ", " & vbCrLf) & " FROM " & tbl_Name & " ORDER BY 1"
        gcData.DataSource = Table(Sql)
        With gvData
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        ' pSelID is an Integer, so comparing it with Nothing tests for zero; passing 0 keeps
        ' whatever row the grid focuses by itself.
        If pSelID <> Nothing Then
            Dim RowHandle As Integer
            ' RowHandle starts at 0, so the search begins at the first row. LocateByDisplayText
            ' returns Integer.MinValue (the grid's invalid handle) when no row shows that ID.
            RowHandle = gvData.LocateByDisplayText(RowHandle, gvData.Columns("ID"), pSelID)
            If RowHandle <> Integer.MinValue Then
                gvData.FocusedRowHandle = RowHandle
                ' Called directly so the editors are refilled even when the focused handle is the
                ' same as before the reload.
                grid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor is locked after every reload; only bbiNeu_ItemClick unlocks it.
        ucnTabelleID.ValueLock = True
    End Sub

#End Region
#Region " EVENTS "

    ''' <summary>
    ''' Copies the focused data row into the editors. A negative handle (no row, or a group row)
    ''' clears them instead. Either way the form ends in browse mode.
    ''' </summary>
    Private Sub grid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim row As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
        If gvData.FocusedRowHandle < 0 Then
            ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = row.Item("ID").ToString
            uctTabelleNummer.Value = row.Item("NUMMER").ToString
            uctTabelleKurz.Value = row.Item("KURZ").ToString
            uctTabelleLang.Value = row.Item("LANG").ToString
            ucnTabelleLDNR.Value = row.Item("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = row.Item("UNZULASSIG")
            uccTabelleStandart.ValueChecked = row.Item("STANDART")
        End If
        row = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Puts the form into edit mode for a new row and proposes MAX(ID)+1 as its ID, or 1 for an
    ''' empty table. For example, existing IDs 1, 2 and 7 give 8. Only here can the user edit the
    ''' ID.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ClearGroupBoxControlsValue(gcMain)

        ' Nachstfreie ID suchen a naplnit 
        Dim Sql = " SELECT  CASE WHEN  MAX(" & tbl_Name & ".ID) IS NULL THEN 1 ELSE MAX(" & tbl_Name & ".ID)+1 END AS NEW_ID  FROM " & tbl_Name
        ucnTabelleID.Value = Table(Sql).Rows(0)("NEW_ID")
        ucnTabelleID.ValueLock = False

        ucnTabelleID.Focus()
    End Sub

    ''' <summary>
    ''' Tag "" tells Save and the uniqueness checks that the focused row is being changed rather
    ''' than added.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    ''' <summary>
    ''' Validates required fields, then checks the unique column, then the ID. Only when all pass
    ''' does it write the row through ExecuteFormatSQL, keyed on ID: 0 for a new row, the focused
    ''' row's ID for an edit. It then enforces the single-default rule, refreshes the grid and sets
    ''' bolChange.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer = Nothing
        If RequiredCheckDX(, gcMain) Then
            ' KURZ is only the starting value; UniqueValue takes the editor ByRef and may swap it
            ' for the one holding tbl_columnUNQ, so the message and focus go to the column
            ' actually checked.
            Dim RequiredField As ucText = uctTabelleKurz
            If UniqueValue(RequiredField) Then
                Meldung("FE-SD-01{" & RequiredField.ValueCaption & "}", ucMssgBoxTyp.omtFehler)
                RequiredField.Focus()
            ElseIf UniqueID() Then
                Meldung("FE-GL-03", ucMssgBoxTyp.omtFehler)
                ucnTabelleID.Focus()
            Else

                If bbiNeu.Tag <> "NEW" Then
                    ID = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
                End If

                ExecuteFormatSQL(tbl_Name, "ID", ID,
                        {
                              {"ID", ucnTabelleID},
                              {"NUMMER", uctTabelleNummer},
                              {"KURZ", uctTabelleKurz},
                              {"LANG", uctTabelleLang},
                              {"LDNR", ucnTabelleLDNR},
                              {"STANDART", uccTabelleStandart},
                              {"UNZULASSIG", uccTabelleUnzulassig}
                    })

                ' Standart RESET
                If bbiNeu.Tag = "NEW" Then
                    ' After an insert the new key comes from the ID editor, so the STANDART reset
                    ' and the reselection both use the row just added.
                    ID = ucnTabelleID.Value
                End If
                ' Only one row may be the default. Saving ID 5 with STANDART checked runs UPDATE …
                ' SET STANDART = 0 WHERE ID <> 5.
                If uccTabelleStandart.ValueChecked Then
                    ExecuteSQL("UPDATE " & tbl_Name & " SET STANDART = 0 WHERE ID <> " & ID)
                End If
                EnableButtons(True)
                RefreshGrid(ID)
                bolChange = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused row after confirmation. It then removes that row from the bound
    ''' DataTable and lets pending messages run so the grid can move focus. Whatever row is focused
    ''' afterwards is reselected after the reload, or none (ID 0) if the grid is empty.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
        If Delete(ID) Then
            bolChange = True
            gvData.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim row As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                ID = Nothing
            Else
                ID = row.Item("ID").ToString
            End If
            row = Nothing
            RefreshGrid(ID)
            EnableButtons(True)
        End If

    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Discards the entered values by reloading the editors from the focused row, relocks the ID
    ''' editor and returns to browse mode.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        grid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' bbiClose is enabled only in browse mode, so while a row is being edited or added the grid
    ''' focus cannot leave the current row.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled Save button means unsaved edit mode. Yes saves and cancels the close if the save
    ''' did not finish (Save still enabled); No discards; Cancel keeps the form open.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22") ' Daten wurden geaendert. Sollen die Daten gespeichert werden?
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

        ' Column filters and find text are cleared before SaveFormDX is called with the table
        ' name.
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""
        SaveFormDX(Me, tbl_Name, {gcData})
    End Sub

#End Region
#Region " FUNCTIONS  "

    ''' <summary>
    ''' Asks for confirmation once, then deletes each comma-separated ID in its own transaction. A
    ''' failing ID is rolled back and reported, but later IDs still run and a later success sets the
    ''' result back to True, so the result reflects the last ID. Answering No returns False.
    ''' </summary>
    Private Function Delete(pIDs As String) As Boolean
        Delete = True
        If Delete Then
            If Meldung("SI-GL-01", ucMssgBoxTyp.omtFrage) = vbYes Then
                Dim IDs As String() = Split(pIDs, ",")
                If Delete Then
                    For i As Integer = 0 To UBound(IDs)
                        BeginTransaction()
                        Try
                            ' The literal 0 is put in front of the ID text, so "5" becomes ID=05,
                            ' which has the same numeric value.
                            ExecuteSQL("DELETE FROM " & tbl_Name & " WHERE ID=0" & IDs(i))
                            Delete = True
                            Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.omtFehler)
                            Rollback()
                            Delete = False
                        End Try
                    Next
                End If
            Else
                Delete = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when another row already holds the same value in tbl_columnUNQ with the same
    ''' UNZULASSIG flag. In edit mode the row being edited is excluded, and quotes in the value are
    ''' doubled. The count becomes Boolean, so 0 gives False and 2 gives True.
    ''' </summary>
    Private Function UniqueValue(ByRef pRequiredFieldByRef As ucText) As Boolean
        UniqueValue = False
        If tbl_columnUNQ = "KURZ" Then
            pRequiredFieldByRef = uctTabelleKurz
        ElseIf tbl_columnUNQ = "NUMMER" Then
            pRequiredFieldByRef = uctTabelleNummer
        End If

        ' With an empty value, or with no focused row (for example an empty grid), no query runs
        ' and the result stays False.
        If Not (pRequiredFieldByRef.Value = "" Or gvData.FocusedRowHandle < 0) Then

            Dim strAdd As String
            If bbiNeu.Tag = "NEW" Then
                strAdd = ""
            Else
                strAdd = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If
            UniqueValue = Table("SELECT COUNT(TBL." & tbl_columnUNQ & ") AS POCET  " &
                                "FROM " & tbl_Name & "  TBL " &
                                "WHERE TBL." & tbl_columnUNQ & " ='" & Replace(pRequiredFieldByRef.Value, "'", "''") & "' AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) & strAdd).Rows(0)("POCET")
        End If

    End Function

    ''' <summary>
    ''' Returns True when a row with the entered ID already exists, leaving out the focused row in
    ''' edit mode. Like UniqueValue, it skips the check for an empty value or when no row is
    ''' focused.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If Not (ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0) Then

            Dim strAdd As String
            If bbiNeu.Tag = "NEW" Then
                strAdd = ""
            Else
                strAdd = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If
            UniqueID = Table("SELECT COUNT(TBL.ID) AS POCET " &
                             " FROM " & tbl_Name & " TBL " &
                             " WHERE TBL.ID =" & ucnTabelleID.Value & strAdd).Rows(0)("POCET")
        End If

    End Function

#End Region
#Region " PRINT "
    ''' <summary>
    ''' Every export format item shares this handler; e.Item is passed so Export can tell which one
    ''' was clicked.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcData, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export popup menu at the mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

#Region " GRID  "

    ''' <summary>
    ''' A double-click acts as Edit only when Edit is enabled and visible. It must land on a row;
    ''' clicks on headers or empty space are ignored by the hit test.
    ''' </summary>
    Private Sub grid_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gView As GridView = CType(sender, GridView)
            Dim pt As Point = gView.GridControl.PointToClient(MousePosition)
            If gView.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is typed as Object, so GetDataRow and FocusedRowHandle are resolved at run time. The
    ''' editors are refreshed only when a data row is focused.
    ''' </summary>
    Private Sub grid_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            grid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

#End Region
#Region " VALUEBOX "

    ''' <summary>
    ''' e arrives ByRef, so setting Handled here drops the keystroke before it reaches the NUMMER
    ''' editor.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            ' Only the digits 0 to 9 and Backspace pass; every other character is swallowed.
            Case "0"c To "9"c, ControlChars.Back
            Case Else
                e.Handled = True
        End Select
    End Sub

#End Region

End Class
