' Maintains the rows of table T_MONAT in a ribbon form: a grid lists the records, and editor
' controls show the focused row and take edits. Focus changes in the grid copy the row into the
' editors. The New, Edit, Save, Cancel and Delete buttons switch between browse and edit state
' through EnableButtons, and bbiNeu.Tag holding "NEW" tells Save and both uniqueness checks that
' an insert is in progress. Save and Delete end by reloading the grid with RefreshGrid, which
' re-focuses the affected ID. While editing, BeforeLeaveRow blocks row changes, and FormClosing
' offers to save.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Imports LanviVo.c_layout
Imports LanviVo.c_grid
Imports LanviVo.c_MssgBox
Imports JalviVia.C_PrintXtra
Imports LanviVo.c_position

Imports DorlaVex.C_Data
Imports Microsoft.Data.SqlClient

Partial Public Class F_A_T_MONAT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid from the query result, copies the editors' captions onto the known columns
    ''' and hides every other column. When pSelID is non-zero, it focuses the row whose ID text
    ''' matches; a pSelID of 0 leaves focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim lRowHandle As Integer

        gcMonat.DataSource = Table("midetor_T_MONAT_SEL")

        ' **************
        With gvMonat

            ' Taking captions from the editors keeps the grid headers in line with the form
            ' labels; a column the query returns but this list does not name stays hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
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
        ' **************

        gvMonat.ClearGrouping()
        gcMonat.ForceInitialize()
        gvMonat.OptionsSelection.EnableAppearanceFocusedCell = False

        ' ********************
        If pSelID <> 0 Then
            ' lRowHandle is still 0 here, so the search starts at the first row. Matching is on
            ' display text, so pSelID 12 finds the cell shown as "12"; Integer.MinValue is treated
            ' as no match.
            lRowHandle = gvMonat.LocateByDisplayText(lRowHandle, gvMonat.Columns("ID"), CStr(pSelID))
            If lRowHandle <> Integer.MinValue Then
                gvMonat.FocusedRowHandle = lRowHandle
                ' The handler is called directly so the editors show the reloaded row even when
                ' the focused handle did not change.
                gvMonat_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' ********************

        ucnID.ValueLock = True

    End Sub
    ''' <summary>
    ''' Copies the focused row into the editors, or clears them when the handle is negative.
    ''' RefreshGrid, Cancel and RowCountChanged also call it directly with Nothing arguments, so it
    ''' must not read sender or e. It ends by restoring the browse-state buttons.
    ''' </summary>
    Private Sub gvMonat_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) _
        Handles gvMonat.FocusedRowChanged
        Dim lGrid As GridView
        Dim lRow As DataRow

        lGrid = gvMonat
        ' The row is fetched before the handle check; for a negative handle lRow is Nothing, and
        ' only the Else branch reads it.
        lRow = lGrid.GetDataRow(lGrid.FocusedRowHandle)

        If lGrid.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = lRow("ID").ToString()
            ucnNummer.Value = lRow("NUMMER").ToString()
            uctKurz.Value = lRow("KURZ").ToString()
            uctLang.Value = lRow("LANG").ToString()
            ucnLDNR.Value = lRow("LDNR").ToString()
            ' Both flag columns are assigned straight to Boolean properties, so they must hold
            ' non-null values that convert to Boolean.
            uccUnzulassig.ValueChecked = lRow("UNZULASSIG")
            uccStandart.ValueChecked = lRow("STANDART")
        End If
        lRow = Nothing
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Starts insert mode: it disables the browse buttons, marks the Tag "NEW", proposes an ID,
    ''' clears the other editors and unlocks the ID editor so the proposal can be changed.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim lTEXT As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        '*********************
        lTEXT = " SELECT " &
            " CASE WHEN  MAX(T_MONAT.ID) IS NULL THEN 1 ELSE MAX(T_MONAT.ID)+1 END AS NEW_ID " &
            " FROM T_MONAT "
        ' The query yields the highest ID plus one, or 1 for an empty table; IDs 1, 2 and 5 give
        ' 6, so gaps are not reused.
        ucnID.Value = CStr(Table(lTEXT).Rows(0)("NEW_ID"))
        '*********************

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
    ''' <summary>
    ''' Edit mode keeps the current values and the locked ID; clearing the Tag makes Save update the
    ''' focused row instead of inserting.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
    ''' <summary>
    ''' Save proceeds only when the required-field check on gcMain passes. A duplicate KURZ or ID
    ''' stops it with a message and focus on that editor, and Save stays enabled, which FormClosing
    ''' uses to detect failure.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim lID As Integer

        If RequiredCheckDX("", gcMain) Then

            If UniqueKurz() Then
                Meldung("FE-GL-05") ' Wert schon vorhanden!
                uctKurz.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                Meldung("FE-GL-03") ' Wert schon vorhanden!
                ucnID.Focus()
                Exit Sub
            End If

            If bbiNeu.Tag = "NEW" Then
                Dim lTEXT As String
                '************************************
                lTEXT = "midetor_T_MONAT_INS"
                ' An empty LDNR is sent as Nothing rather than as a number, and each checkbox is
                ' sent as 1 or 0.
                Dim par() As SqlParameter =
                    {
                    ParBindInt32("ID", ucnID.Value),
                    ParBindDec("NUMMER", 10, 0, ucnNummer.Value),
                    ParBindNVarCh("KURZ", 10, uctKurz.Value),
                    ParBindNVarCh("LANG", 40, uctLang.Value),
                    ParBindDec("LDNR", 4, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                    ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)),
                    ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))
                     }
                Table(lTEXT, par)
                '************************************
                lID = ucnID.Value
            Else
                ' The ID editor is locked outside insert mode, so the focused row's ID serves as
                ' both the update key and the ID refocused afterwards.
                lID = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString()
                '************************************
                ExecuteFormatSQL("T_MONAT", "ID", lID,
                 {
                    {"ID", ucnID},
                    {"NUMMER", ucnNummer},
                    {"KURZ", uctKurz},
                    {"LANG", uctLang},
                    {"LDNR", ucnLDNR},
                    {"STANDART", uccStandart},
                    {"UNZULASSIG", uccUnzulassig}
                  })
                '************************************
                If uccStandart.ValueChecked Then
                    ' After an update that checks STANDART, every other row is reset to 0, leaving
                    ' this row as the only one flagged.
                    ExecuteSQL("UPDATE T_MONAT SET STANDART = 0 WHERE ID <> " & lID)
                End If
            End If

            EnableButtons(True)
            RefreshGrid(lID)
        End If
    End Sub
    ''' <summary>
    ''' Runs only when C_Delete.T_MONAT returns True. The focused row is then removed from the bound
    ''' table, and the grid reloads focused on the row that took its place, or with no selection (0)
    ''' if none is left.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim lID As Integer
        lID = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString()

        If C_Delete.T_MONAT(lID) Then
            gvMonat.GetFocusedDataRow().Delete()
            ' Lets pending grid messages run before the new focused row is read.
            Application.DoEvents()
            Dim lRow As DataRow
            lRow = gvMonat.GetDataRow(gvMonat.FocusedRowHandle)
            If gvMonat.FocusedRowHandle < 0 Then
                lID = 0
            Else
                lID = lRow("ID").ToString()
            End If
            lRow = Nothing
            RefreshGrid(lID)

            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Restores the editors from the focused row, relocks the ID and returns to browse state;
    ''' FormClosing reuses this for the No answer.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvMonat_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
    Private Sub gvMonat_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMonat.BeforeLeaveRow
        ' bbiClose is enabled only in browse state, so leaving the row is refused while an edit is
        ' open.
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Save being enabled marks unsaved edits. Yes saves and keeps the form open if Save is still
    ''' enabled afterwards, meaning a check failed. No discards the edits, and Cancel aborts the
    ''' close. The grid layout is stored only when closing goes ahead.
    ''' </summary>
    Private Sub F_A_T_MONAT_FormClosing(sender As Object, e As FormClosingEventArgs) _
        Handles Me.FormClosing

        If bbiSpeichern.Enabled Then
            Select Case Meldung("SI-GL-22") ' Noch nicht gespeicherte Daten gefunden! Soll ich speichern?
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

        SaveFormDX(Me, gcMonat)
    End Sub
    Private Sub F_A_T_MONAT_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Returns True when another row has the same KURZ and the same UNZULASSIG flag. In edit mode
    ''' the row being edited is excluded by its ID; with an empty KURZ or no focused row the result
    ''' is False. Quotes are doubled so the value stays one SQL literal.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False
        If uctKurz.Value = "" Or gvMonat.FocusedRowHandle < 0 Then
            Exit Function
        End If

        Dim lTEXT As String
        Dim lID As String
        If bbiNeu.Tag = "NEW" Then
            lID = ""
        Else
            lID = " AND T_MONAT.ID <> " & gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString()
        End If

        lTEXT = "SELECT COUNT(T_MONAT.KURZ) AS POCET " &
            " FROM T_MONAT " &
            " WHERE T_MONAT.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_MONAT.UNZULASSIG = " &
            IIf(uccUnzulassig.ValueChecked, 1, 0) &
            lID

        ' The count converts to Boolean, so any count above zero means a duplicate.
        UniqueKurz = Table(lTEXT).Rows(0)("POCET")

    End Function
    ''' <summary>
    ''' Checks on every value change as well as at save, so the user learns of a clash while typing.
    ''' </summary>
    Private Sub uctMonatKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            Meldung("FE-GL-05") ' Wert schon vorhanden!
            uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern as UniqueKurz but matches only on ID; ucnID.Value is placed in the SQL
    ''' unquoted as numeric text.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnID.Value = "" Or gvMonat.FocusedRowHandle < 0 Then
            Exit Function
        End If

        Dim lTEXT As String
        Dim lID As String

        If bbiNeu.Tag = "NEW" Then
            lID = ""
        Else
            lID = " AND T_MONAT.ID <> " & gvMonat.GetDataRow(gvMonat.FocusedRowHandle)("ID").ToString()
        End If

        lTEXT = "SELECT COUNT(T_MONAT.ID) AS POCET " &
            " FROM T_MONAT " &
            " WHERE T_MONAT.ID =" & ucnID.Value &
            lID
        UniqueID = Table(lTEXT).Rows(0)("POCET")

    End Function
    ''' <summary>
    ''' Also fires when New proposes an ID or a focus change fills the editor. A proposed
    ''' highest-plus-one ID counts zero, so no message appears then.
    ''' </summary>
    Private Sub ucnMonatID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            Meldung("FE-GL-03") ' Wert schon vorhanden!
            ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every export button and passes the clicked item, so the shared Export
    ''' helper can tell the buttons apart.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) _
        Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, _
        bbiexportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, _
        bbiExportToRTF.ItemClick
        Export(gcMonat, gvMonat, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) _
        Handles bbiPrintPreview.ItemClick
        DruckPreview(gcMonat, Me.Text)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) _
        Handles rpgExport.CaptionButtonClick
        ' The group's caption button opens the export popup menu at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub
    Private Sub gvMonat_DoubleClick(sender As Object, e As EventArgs) _
        Handles gvMonat.DoubleClick
        ' A double-click acts as Edit only when Edit is enabled and shown, and only over a data
        ' row; clicks on headers or empty space are ignored.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim lGV As GridView = CType(sender, GridView)
            Dim lPoint As Point = lGV.GridControl.PointToClient(MousePosition)
            If lGV.CalcHitInfo(lPoint).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub gvMonat_RowCountChanged(sender As Object, e As EventArgs) _
        Handles gvMonat.RowCountChanged
        ' sender is used late-bound as the grid view; when a row is still focused after the count
        ' changes, the editors are refreshed from it.
        Dim lRow As Object = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(lRow) Then
            ' Aufruf von gvMONAT_FocusedRowChanged() Event Handler:
            gvMonat_FocusedRowChanged(gvMonat, Nothing)
        End If
    End Sub
End Class
