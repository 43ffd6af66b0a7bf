Imports LanreTo
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports JalviVia
Partial Public Class F_A_T_FOERDER_MASSNAHME
    Inherits RibbonForm

#Region "Variable"
#End Region

#Region "Controls"
#End Region

#Region "Forms-Procedures"
    'Refresh data in GridView
    Private Sub RefreshGrid(pSelID As Integer)
        ' The grid is reloaded from the database on every call. Captions come from the field
        ' controls so the grid matches the form labels. Every column not listed here, such as the
        ' ID_ columns and the long names, is hidden.
        gcData.DataSource = C_Data.Table("midetor_T_FOERDER_MASSNAHME_SEL")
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
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "T_FOERDER_LEISTUNGEN_KURZ"
                        .Columns(i).Caption = uchFoerLeistung.ValueCaption
                    Case "WARENKATALOG_NUMMER"
                        .Columns(i).Caption = uchWarenkatalog.ValueCaption
                    Case "FOERDERFAHIG"
                        .Columns(i).Caption = uccFoerderfahig.ValueCaption
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = ucrBeschreibung.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        ' For an Integer, Nothing is 0, so passing 0 means "select nothing". The delete handler
        ' passes 0 when the grid has no row left.
        If Not pSelID = Nothing Then
            Dim row As Integer
            ' LocateByDisplayText matches the ID by its displayed text, starting at row 0, and
            ' returns Integer.MinValue when no row has that ID. In that case the focus and the
            ' fields are left as they are.
            row = gvData.LocateByDisplayText(row, gvData.Columns("ID"), pSelID)
            If Not row = Integer.MinValue Then
                gvData.FocusedRowHandle = row
                ' Moving focus to the row that already has focus does not raise FocusedRowChanged.
                ' The handler is therefore called directly, so the fields always show the
                ' reselected row.
                gvAbfuhrStatus_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID stays read-only outside of adding a record. When editing, this keeps the ID
        ' written by ExecuteFormatSQL equal to the key taken from the grid row.
        ucnTabelleID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Handles the FocusedRowChanged event of the gvData control.
    ''' Set the field controls to the values of the focused row
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs"/> instance containing the event data.</param>
    Private Sub gvAbfuhrStatus_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim DataSource As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
        ' A negative handle means there is no data row, and GetDataRow then gives no row. The
        ' fields are cleared instead of being read.
        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = DataSource("ID").ToString
            uctTabelleNummer.Value = DataSource("NUMMER").ToString
            uctTabelleKurz.Value = DataSource("KURZ").ToString
            uctTabelleLang.Value = DataSource("LANG").ToString
            ' The linked service and catalogue item each fill three parts of their help control:
            ' the ID, the short or number text, and the long text.
            uchFoerLeistung.ValueID = DataSource("ID_T_FOERDER_LEISTUNGEN").ToString
            uchFoerLeistung.Value = DataSource("T_FOERDER_LEISTUNGEN_KURZ").ToString
            uchFoerLeistung.ValueLong = DataSource("T_FOERDER_LEISTUNGEN_LANG").ToString
            uchWarenkatalog.ValueID = DataSource("ID_WARENKATALOG").ToString
            uchWarenkatalog.Value = DataSource("WARENKATALOG_NUMMER").ToString
            uchWarenkatalog.ValueLong = DataSource("WARENKATALOG_LANG").ToString
            uccFoerderfahig.ValueChecked = DataSource("FOERDERFAHIG")
            ucrBeschreibung.Value = DataSource("BESCHREIBUNG").ToString
            ucnTabelleLDNR.Value = DataSource("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = DataSource("UNZULASSIG")
            uccTabelleStandart.ValueChecked = DataSource("STANDART")
        End If
        EnableButtons(True)
    End Sub
#End Region

#Region "Ribbon-Click"
    ''' <summary>
    ''' Button Nue Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' The Tag "NEW" is the add/edit switch read by the save handler, UniqueValue and UniqueID.
        bbiNeu.Tag = "NEW"                                                      'Add ID for new Record
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)             'Clear all field in GroupControl
        ' Proposes the next ID as the highest existing ID plus one, or 1 on an empty table. For
        ' example, with IDs 1, 2 and 5 the proposal is 6. The user may change it, and UniqueID
        ' checks the final value on save.
        Dim cmd As String = " SELECT  CASE WHEN  MAX(T_FOERDER_MASSNAHME.ID) IS NULL THEN 1 ELSE MAX(T_FOERDER_MASSNAHME.ID)+1 END AS NEW_ID " &
                            " FROM T_FOERDER_MASSNAHME "                                             'CommandText for ID
        ucnTabelleID.Value = C_Data.Table(cmd).Rows(0)("NEW_ID")                'Get new ID
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()                                                    'Set focus
    End Sub

    ''' <summary>
    ''' Button Bearbeiten Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty Tag makes saving, UniqueValue and UniqueID treat the current record as an edit
        ' of the focused row.
        bbiNeu.Tag = ""                                                         'Delete ID
        uctTabelleNummer.Focus()                                                'Set focus
    End Sub

    ''' <summary>
    ''' Button Speichern Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Checks run in this order: required fields, then KURZ, then ID. The first failure stops
        ' the save and leaves the form in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = True Then        'Check for Required Fields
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

            Dim Identisch_ID As Integer
            If CStr(bbiNeu.Tag) = "NEW" Then                                    'Add Record
                Dim cmd As String = "midetor_T_FOERDER_MASSNAHME_INS"               'CommandText for Insert
                ' The insert binds only part of the columns. NUMMER, the catalogue item,
                ' FOERDERFAHIG, BESCHREIBUNG, LDNR and STANDART are written by ExecuteFormatSQL
                ' below.
                Dim cmdParSql() = {
                                     C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                                     C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                     C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                                     C_Data.ParBindInt32("ID_T_FOERDER_LEISTUNGEN", uchFoerLeistung.ValueID),
                                     C_Data.ParBindInt32("UNZULASSIG", If(uccTabelleUnzulassig.ValueChecked, 1, 0))
                                    }
                C_Data.Table(cmd, cmdParSql)
                Identisch_ID = CInt(ucnTabelleID.Value)
            Else                                                                'Change Record
                ' When editing, the key is the ID stored in the focused grid row, not the value in
                ' the ID field.
                Identisch_ID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString)
            End If
            ' This runs for new and edited records alike and writes all fields of the row keyed by
            ' Identisch_ID. For a new record, the insert above must run first so that the row
            ' exists.
            LanviVo.C_Layout.ExecuteFormatSQL("T_FOERDER_MASSNAHME", "ID",
                                      Identisch_ID,
                                      {{"ID", ucnTabelleID},
                                       {"NUMMER", uctTabelleNummer},
                                       {"KURZ", uctTabelleKurz},
                                       {"LANG", uctTabelleLang},
                                       {"ID_T_FOERDER_LEISTUNGEN", uchFoerLeistung},
                                       {"ID_WARENKATALOG", uchWarenkatalog},
                                       {"FOERDERFAHIG", uccFoerderfahig},
                                       {"BESCHREIBUNG", ucrBeschreibung},
                                       {"LDNR", ucnTabelleLDNR},
                                       {"STANDART", uccTabelleStandart},
                                       {"UNZULASSIG", uccTabelleUnzulassig}
                                      })

            If uccTabelleStandart.ValueChecked Then
                ' Only one entry may be the default. Clearing STANDART on every other row must run
                ' after ExecuteFormatSQL, so the saved row keeps its own flag.
                Dim cmd As String = "UPDATE T_FOERDER_MASSNAHME SET STANDART = 0 WHERE ID <> " & Identisch_ID
                C_Data.ExecuteSQL(cmd)
            End If
            EnableButtons(True)
            RefreshGrid(Identisch_ID)                                           'Refresh Grid and select ID
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Button Loeschen Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim Delete_ID As Integer = gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString
        If C_Delete.T_FOERDER_MASSNAHME(Delete_ID) = True Then
            bolChange = True
            ' The grid row is removed only after C_Delete reports success, so a refused delete
            ' leaves the grid unchanged.
            gvData.GetFocusedDataRow.Delete()                                   'delete focused row
            ' Lets the grid move its focus to a neighbouring row before that row's ID is read for
            ' reselection.
            Application.DoEvents()

            Dim lRow As DataRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then 'select focused ID
                ' Nothing is left to select; 0 makes RefreshGrid skip locating a row.
                Delete_ID = 0
            Else
                Delete_ID = lRow("ID").ToString
            End If
            RefreshGrid(Delete_ID)                                              'Refresh Grid
            EnableButtons(True)                                                 'Set Edit Buttons
        End If
    End Sub

    ''' <summary>
    ''' Button Schliessen Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()                                                              ' Close form
    End Sub

    ''' <summary>
    ''' Button Abbrechen Click
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the fields from the focused row, discarding unsaved input.
        gvAbfuhrStatus_FocusedRowChanged(Nothing, Nothing)                         'get value of focused row
        ucnTabelleID.ValueLock = True
        EnableButtons(True)                                                     'Set Edit Buttons
    End Sub
#End Region

#Region "GridView"
    ''' <summary>
    ''' Handles the BeforeLeaveRow event of the gridviews gv_ control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraGrid.Views.Base.RowAllowEventArgs"/> instance containing the event data.</param>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        ' The focused row may change only while bbiClose is enabled. This keeps the edited fields
        ' tied to the row being saved.
        e.Allow = bbiClose.Enabled                                            'check if enable in edit mode
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button marks edit mode. Yes saves, No discards through Abbrechen, and
        ' Cancel keeps the form open.
        If bbiSpeichern.Enabled Then                                            'if Edit Mode then ask for Save
            Select Case C_MsgboxMeldung.Show("SI-GL-22")                        'ShowMessage Save
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' A save that failed validation leaves the save button enabled. Closing is
                    ' then aborted so the input is not lost.
                    If bbiSpeichern.Enabled Then e.Cancel = True               'abort closing form
                Case MsgBoxResult.No
                bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Not reached when the user chose Cancel, so the grid layout is saved only when that
        ' choice was not made.
        C_Position.SaveFormDX(Me, {gcData})                                     ' Save position Grid
    End Sub

    ''' <summary>
    ''' Check if value already exist
    ''' </summary>
    ''' <returns>True if value in DB exist</returns>
    Private Function UniqueValue() As Boolean
        UniqueValue = False                                                     'Initialize Function 
        ' With an empty KURZ, or with no focused row (for example an empty grid), no check runs
        ' and the function returns False.
        If uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        Dim GetID As String
        If bbiNeu.Tag = "NEW" Then                                              'if Add new
            GetID = ""                                                                                              '     no Identification
        Else                                                                    'if Change exist record
            ' When editing, the record's own row is excluded, so saving it unchanged does not
            ' report a duplicate.
            GetID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString   '     no Identification own RecordID
        End If
        UniqueValue = C_Data.Table("SELECT COUNT(TBL.KURZ) AS POCET " &
                                   " FROM T_FOERDER_MASSNAHME  TBL" &
                                   " WHERE TBL.KURZ ='" + Replace(uctTabelleKurz.Value, "'", "''") + "' AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) & GetID).Rows(0)("POCET")

    End Function

    ''' <summary>
    ''' Check if value already exist
    ''' </summary>
    ''' <returns>True if value in DB exist</returns>
    Private Function UniqueID() As Boolean
        UniqueID = False                                                     'Initialize Function 
        ' Same rule as UniqueValue. An empty ID field or no focused row skips the check.
        If ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0 Then Exit Function
        Dim GetID As String
        If bbiNeu.Tag = "NEW" Then                                              'if Add new
            GetID = ""                                                                                              '     no Identification
        Else                                                                    'if Change exist record
            GetID = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString   '     no Identification own RecordID
        End If
        UniqueID = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " &
                                   " FROM T_FOERDER_MASSNAHME TBL " &
                                   " WHERE TBL.ID =" & CInt(ucnTabelleID.Value) & GetID).Rows(0)("POCET")

    End Function
#End Region

#Region "Export/Print"
    ''' <summary>
    ''' Handles the Click event of the Export ToolBar.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcData, gvData, e.Item)                                 'Call SubroutineExport Grid
    End Sub

    ''' <summary>
    ''' Handles the ItemClick event of the bbiPrintPreview.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.ItemClickEventArgs"/> instance containing the event data.</param>
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' Handles the CaptionButtonClick event of the rpgExport control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs"/> instance containing the event data.</param>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Handles the DoubleClick event of the gv_ control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        ' Double-click only stands in for the Bearbeiten button when that button is enabled and
        ' visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                ' The double-click EventArgs carry no coordinates, so the current mouse position
                ' is used. Edit mode starts only when a data row was hit, not a header or empty
                ' space.
                Dim pos As Point = .GridControl.PointToClient(Control.MousePosition)   'Mouse position for Popup
                If .CalcHitInfo(pos).InRow Then                  'ckech if RowHit
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handles the RowCountChanged event of the gv_ control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' Refreshes the fields when the row count changes and a data row still has focus. This
        ' keeps the fields in step after a filter or reload.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle())) Then gvAbfuhrStatus_FocusedRowChanged(gvData, Nothing)
    End Sub
#End Region

#Region "Format/Convert"

    ''' <summary>
    ''' Check Text Data KeyPressEvent.
    ''' </summary>
    ''' <param name="e">The <see cref="KeyPressEventArgs"/> instance containing the event data.</param>
    Private Sub uctNummer_ValueKeyPress(ByRef e As KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        ' NUMMER accepts the digits 0 to 9 only. Every other character typed, including control
        ' characters such as Backspace, is marked handled.
        Select Case e.KeyChar
            Case "0" To "9"
            Case Else
                e.Handled = True
        End Select
    End Sub
#End Region

End Class
