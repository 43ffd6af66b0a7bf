' Keeps a list of support service entries in a grid and edits the focused entry in the field group
' beside it, switching between browse and edit mode through EnableButtons. RefreshGrid reloads the
' list and refocuses a given ID, and gvData_FocusedRowChanged copies that row into the fields.
' bbiNeu.Tag is state shared across methods: "NEW" makes Save insert a row and makes the duplicate
' checks compare against all rows, while an empty tag makes them work on the focused row. After a
' save or delete, bolChange is set and the grid is reloaded with the affected or neighbouring ID.
Imports LanreTo
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports JalviVia
Partial Public Class F_A_T_FOERDER_LEISTUNGEN
    Inherits RibbonForm

#Region "Forms-Procedures"
    'Refresh data in GridView
    Private Sub RefreshGrid(pSelID As Integer)
        ' The whole list is reloaded on each refresh, and each known column takes its caption from
        ' the matching edit control, so the grid and the form show the same labels.
        gcData.DataSource = C_Data.Table("wfp_T_FOERDER_LEISTUNGEN_SEL")
        With gvData
            Dim i As Integer
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName       'FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "T_FOERDER_LEISTUNGSBEREICH_NUMMER"
                        .Columns(i).Caption = uchFoerLeistungbereich.ValueCaption
                    Case "STUNDEN"
                        .Columns(i).Caption = ucnStunden.ValueCaption
                    Case "ZUSAMMENSCHLUSS"
                        .Columns(i).Caption = uccZusammenschluss.ValueCaption
                    Case "WALDBESITZER"
                        .Columns(i).Caption = uccWaldbesitzer.ValueCaption
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = ucrBeschreibung.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case Else
                        ' Columns not named above are hidden, such as the area ID and long text,
                        ' but gvData_FocusedRowChanged still reads them from the row.
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvData.ClearGrouping()
        ' ForceInitialize makes the grid build its rows now, so the row lookup below can find the
        ' ID straight after binding.
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        ' For an Integer, Nothing equals 0, so passing 0 leaves the default focus and selects no
        ' particular ID.
        If Not pSelID = Nothing Then
            Dim row As Integer
            ' row is still 0 here, so the search starts at the first row and compares the ID
            ' column's display text with pSelID.
            row = gvData.LocateByDisplayText(row, gvData.Columns("ID"), pSelID)
            ' Integer.MinValue is the grid's invalid row handle, which is returned when no row
            ' shows that ID.
            If Not row = Integer.MinValue Then
                gvData.FocusedRowHandle = row
                ' Called directly so the fields and buttons follow the row that was just selected
                ' in code.
                gvData_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID field stays locked in browse and edit mode and is unlocked only by bbiNeu.
        ucnTabelleID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Set the field controls to the values of the focused row
    ''' </summary>
    Private Sub gvData_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim DataSource As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ' Text values go through ToString, while the check boxes below take the raw field
            ' values.
            ucnTabelleID.Value = DataSource("ID").ToString
            uctTabelleNummer.Value = DataSource("NUMMER").ToString
            uctTabelleKurz.Value = DataSource("KURZ").ToString
            uctTabelleLang.Value = DataSource("LANG").ToString
            ' The lookup control gets the area's ID, number and long text, so it can show the
            ' choice without a further query.
            uchFoerLeistungbereich.ValueID = DataSource("ID_T_FOERDER_LEISTUNGSBEREICH").ToString
            uchFoerLeistungbereich.Value = DataSource("T_FOERDER_LEISTUNGSBEREICH_NUMMER").ToString
            uchFoerLeistungbereich.ValueLong = DataSource("T_FOERDER_LEISTUNGSBEREICH_LANG").ToString
            ucnStunden.Value = DataSource("STUNDEN").ToString
            uccZusammenschluss.ValueChecked = DataSource("ZUSAMMENSCHLUSS")
            uccWaldbesitzer.ValueChecked = DataSource("WALDBESITZER")
            ucrBeschreibung.Value = DataSource("BESCHREIBUNG").ToString
            ucnTabelleLDNR.Value = DataSource("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = DataSource("UNZULASSIG")
            uccTabelleStandart.ValueChecked = DataSource("STANDART")
        End If
        ' Runs on each focus change, so Edit and Delete are enabled only while a data row is
        ' focused.
        EnableButtons(True)
    End Sub
#End Region

#Region "Ribbon-Click"
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' Save, UniqueValue and UniqueID read this tag to tell an insert from an update.
        bbiNeu.Tag = "NEW"                                                      'Add ID for new Record
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)             'Clear all field in GroupControl
        ' Proposes the next ID as the highest existing ID plus one, or 1 if the table is empty, so
        ' with IDs up to 41 the field shows 42.
        Dim cmd As String = " SELECT  CASE WHEN  MAX(T_FOERDER_LEISTUNGEN.ID) IS NULL THEN 1 ELSE MAX(T_FOERDER_LEISTUNGEN.ID)+1 END AS NEW_ID " &
                            " FROM T_FOERDER_LEISTUNGEN "                                             'CommandText for ID
        ucnTabelleID.Value = C_Data.Table(cmd).Rows(0)("NEW_ID")                'Get new ID
        ' The proposed ID can be changed by hand, and UniqueID checks it on save.
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()                                                    'Set focus
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag makes Save update the focused row, keyed by that row's ID.
        bbiNeu.Tag = ""                                                         'Delete ID
        uctTabelleNummer.Focus()                                                'Set focus
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Required fields are checked first, then KURZ, then the ID. Each failure shows a message,
        ' focuses the field and leaves edit mode on.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = True Then        'Check for Required Fields
            ' UniqueValue returns a row count converted to Boolean, so any count above zero counts
            ' as a duplicate.
            If UniqueValue() Then                                               'Check if Value already exist
                C_MssgBox.Meldung("FE-SD-01{" + uctTabelleKurz.ValueCaption + "}", ucMssgBoxTyp.Critical, "", "") 'Unique Error Message
                uctTabelleKurz.Focus()
                Exit Sub
            End If
            If UniqueID() Then                                                  'Check if Value already exist
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "") 'Unique Error Message
                ucnTabelleID.Focus()
                Exit Sub
            End If

            ' Identisch_ID is the key of the record that was written, used for the field update,
            ' the default reset and the reselect.
            Dim Identisch_ID As Integer
            If CStr(bbiNeu.Tag) = "NEW" Then                                    'Add Record
                ' The insert procedure gets the ID, KURZ, LANG, area and UNZULASSIG.
                ' ExecuteFormatSQL below is then given the table, key column, ID and
                ' column-to-control pairs for both new and changed records.
                Dim cmd As String = "wfp_T_FOERDER_LEISTUNGEN_INS"               'CommandText for Insert
                Dim cmdParSql() = {
                                     C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                                     C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                     C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                                     C_Data.ParBindInt32("ID_T_FOERDER_LEISTUNGSBEREICH", uchFoerLeistungbereich.ValueID),
                                     C_Data.ParBindInt32("UNZULASSIG", If(uccTabelleUnzulassig.ValueChecked, 1, 0))
                                    }
                C_Data.Table(cmd, cmdParSql)
                Identisch_ID = CInt(ucnTabelleID.Value)
            Else                                                                'Change Record
                ' When editing, the key comes from the focused grid row and not from the ID field.
                Identisch_ID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString)
            End If
            LanviVo.C_Layout.ExecuteFormatSQL("T_FOERDER_LEISTUNGEN", "ID",
                                      Identisch_ID,
                                      {{"ID", ucnTabelleID},
                                       {"NUMMER", uctTabelleNummer},
                                       {"KURZ", uctTabelleKurz},
                                       {"LANG", uctTabelleLang},
                                       {"ID_T_FOERDER_LEISTUNGSBEREICH", uchFoerLeistungbereich},
                                       {"STUNDEN", ucnStunden},
                                       {"ZUSAMMENSCHLUSS", uccZusammenschluss},
                                       {"WALDBESITZER", uccWaldbesitzer},
                                       {"BESCHREIBUNG", ucrBeschreibung},
                                       {"LDNR", ucnTabelleLDNR},
                                       {"STANDART", uccTabelleStandart},
                                       {"UNZULASSIG", uccTabelleUnzulassig}
                                      })

            ' This runs after the record is written, so the saved row keeps its STANDART flag and
            ' every other row is reset.
            If uccTabelleStandart.ValueChecked Then
                ' Only one entry may be the default, so every other row loses the flag.
                C_Data.ExecuteSQL("UPDATE T_FOERDER_LEISTUNGEN SET STANDART = 0 WHERE ID <> @ID", {C_Data.ParBindInt32("ID", Identisch_ID)})
            End If
            ' RefreshGrid then focuses the saved ID, which runs gvData_FocusedRowChanged and
            ' EnableButtons again.
            EnableButtons(True)
            RefreshGrid(Identisch_ID)                                           'Refresh Grid and select ID
            bolChange = True
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Delete is enabled only with a focused data row, so there is a row to read here. The text
        ' ID is converted to Integer.
        Dim Delete_ID As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        If C_Delete.T_FOERDER_LEISTUNGEN(Delete_ID) = True Then
            bolChange = True
            ' Removing the row from the bound table makes the grid move focus to another row. That
            ' row's ID is read below to reselect it after the reload.
            gvData.GetFocusedDataRow.Delete()                                   'delete focused row
            Application.DoEvents()

            Dim lRow As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            ' With no row left, 0 makes RefreshGrid select nothing.
            If gvData.FocusedRowHandle < 0 Then 'select focused ID
                Delete_ID = 0
            Else
                Delete_ID = lRow("ID").ToString
            End If
            RefreshGrid(Delete_ID)                                              'Refresh Grid
            EnableButtons(True)                                                 'Set Edit Buttons
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()                                                              ' Close form
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the focused row's stored values into the fields, which drops any unsaved input.
        gvData_FocusedRowChanged(Nothing, Nothing)                         'get value of focused row
        ucnTabelleID.ValueLock = True
        EnableButtons(True)                                                     'Set Edit Buttons
    End Sub
#End Region

#Region "GridView"
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' Close is disabled only in edit mode, so while editing the user cannot leave the edited
        ' row.
        e.Allow = bbiClose.Enabled                                            'check if enable in edit mode
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save is enabled only in edit mode, so the prompt appears only when there may be unsaved
        ' input.
        If bbiSpeichern.Enabled Then                                            'if Edit Mode then ask for Save
            Select Case C_MsgboxMeldung.Show("SI-GL-22")                        'ShowMessage Save
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' A failed check keeps edit mode and so keeps Save enabled, which then cancels
                    ' the close.
                    If bbiSpeichern.Enabled Then e.Cancel = True               'abort closing form
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Reached on every path except the Cancel answer, even when a failed save has cancelled
        ' the close.
        C_Position.SaveFormDX(Me, {gcData})                                     ' Save position Grid
    End Sub

    ''' <summary>
    ''' Check if value already exist
    ''' </summary>
    ''' <returns>True if value in DB exist</returns>
    Private Function UniqueValue() As Boolean
        UniqueValue = False                                                     'Initialize Function 
        ' Returns False without querying when KURZ is empty or no row is focused.
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        ' When editing, the record's own row is excluded; a new record is compared with all (-1).
        Dim OwnID As Integer = If(CStr(bbiNeu.Tag) = "NEW", -1, CInt(gvData.GetDataRow(gvData.FocusedRowHandle)("ID")))
        ' Counts other rows with the same KURZ and the same UNZULASSIG flag. For example, an
        ' existing "A1" with the flag at 0 does not block a new "A1" with the flag at 1.
        UniqueValue = C_Data.Table("SELECT COUNT(TBL.KURZ) AS POCET " &
                                   " FROM T_FOERDER_LEISTUNGEN TBL" &
                                   " WHERE TBL.KURZ = @KURZ AND TBL.UNZULASSIG = @UNZULASSIG AND TBL.ID <> @OWN_ID",
                                   {C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                    C_Data.ParBindInt32("UNZULASSIG", If(uccTabelleUnzulassig.ValueChecked, 1, 0)),
                                    C_Data.ParBindInt32("OWN_ID", OwnID)}).Rows(0)("POCET")
    End Function

    ''' <summary>
    ''' Check if ID already exist
    ''' </summary>
    ''' <returns>True if value in DB exist</returns>
    Private Function UniqueID() As Boolean
        UniqueID = False                                                     'Initialize Function 
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        Dim OwnID As Integer = If(CStr(bbiNeu.Tag) = "NEW", -1, CInt(gvData.GetDataRow(gvData.FocusedRowHandle)("ID")))
        ' When editing, the locked ID equals the row's own ID, which is excluded, so the count is
        ' 0. For a new ID 42, an existing row 42 gives 1 and so True.
        UniqueID = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " &
                                   " FROM T_FOERDER_LEISTUNGEN TBL " &
                                   " WHERE TBL.ID = @ID AND TBL.ID <> @OWN_ID",
                                   {C_Data.ParBindInt32("ID", ucnTabelleID.Value), C_Data.ParBindInt32("OWN_ID", OwnID)}).Rows(0)("POCET")
    End Function
#End Region

#Region "Export/Print"
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves all seven export items, and e.Item tells c_grid.Export which format
        ' was chosen.
        c_grid.Export(gcData, gvData, e.Item)                                 'Call SubroutineExport Grid
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The form's title is passed along with the grid for the print preview.
        C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens at the mouse position on screen.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvData_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        ' A double-click opens edit mode only when Edit is both enabled and visible, which keeps
        ' the read-only and no-row rules.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                ' The mouse position is converted to grid coordinates, so the hit test can tell a
                ' row from headers or empty space.
                Dim pos As Point = .GridControl.PointToClient(Control.MousePosition)   'Mouse position for Popup
                If .CalcHitInfo(pos).InRow Then                  'ckech if RowHit
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    Private Sub gvData_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' sender is used late-bound here. When the row count changes and a data row is still
        ' focused, the fields are refreshed to that row.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle())) Then gvData_FocusedRowChanged(gvData, Nothing)
    End Sub
#End Region

#Region "Format/Convert"
    ''' <summary>
    ''' NUMMER accepts the digits 0 to 9 only.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0" To "9"
            Case Else
                ' Marking the key as handled suppresses it, so no character other than a digit
                ' reaches NUMMER.
                e.Handled = True
        End Select
    End Sub
#End Region

End Class
