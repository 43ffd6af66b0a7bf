' Maintains currency records in T_WAEHRUNG: a grid lists them, and the edit controls beside it
' mirror the focused row. The toolbar drives the edit cycle. New or Edit calls
' EnableButtons(False); Save validates, writes and reloads the grid with the saved row focused;
' Cancel reloads the controls from the focused row. bbiNeu.Tag is the shared mode flag: it holds
' "NEW" during an insert and "" otherwise, and Save and both uniqueness checks branch on it. Row
' changes in the grid are allowed only while bbiClose is enabled, and closing the form asks
' whether to save when Save is enabled.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo

Imports JalviVia

Partial Public Class F_A_T_WAEHRUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "declaration"
#End Region
#Region "Programm, Form"
    ''' <summary>
    ''' Reloads the grid and gives the known columns the captions of their matching edit controls,
    ''' hiding every other column. It then focuses the row whose ID display text equals pSelID,
    ''' while pSelID = 0 leaves focus where the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim vRowHandle As Integer


        gcWaehrung.DataSource = DorlaVex.C_Data.Table("midetor_T_WAEHRUNG_SEL")

        With gvWaehrung
            For vCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(vCol).FieldName
                    Case "ID" : .Columns(vCol).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(vCol).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(vCol).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(vCol).Caption = uctLang.ValueCaption
                    Case "NATION" : .Columns(vCol).Caption = uctNation.ValueCaption
                    Case "PREIS_TEXT" : .Columns(vCol).Caption = uctPreisText.ValueCaption
                    Case "LDNR" : .Columns(vCol).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(vCol).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(vCol).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(vCol).Visible = False
                End Select
            Next vCol
        End With
        gvWaehrung.ClearGrouping()
        gcWaehrung.ForceInitialize()
        gvWaehrung.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' vRowHandle is still 0 here, so the search starts at the first row. Integer.MinValue
            ' is treated as no match.
            vRowHandle = gvWaehrung.LocateByDisplayText(vRowHandle, gvWaehrung.Columns("ID"), pSelID)
            If vRowHandle <> Integer.MinValue Then
                gvWaehrung.FocusedRowHandle = vRowHandle
                ' Called directly so the controls show the located row even if focus did not
                ' actually change and the event did not fire.
                gvWaehrung_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' ID stays read-only except during a New insert, which unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region
#Region "GridView Events"
    ''' <summary>
    ''' Copies the focused row into the edit controls, or clears them all when the handle is
    ''' negative (no data row focused). It is also called directly from RefreshGrid, Cancel and
    ''' RowCountChanged to resync the controls.
    ''' </summary>
    Private Sub gvWaehrung_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvWaehrung.FocusedRowChanged

        Dim vPolRaum As DataRow = gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)
        If gvWaehrung.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uctNation.Value = ""
            uctPreisText.Value = ""
            ucnLDNR.Value = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = vPolRaum("ID").ToString
            ucnNummer.Value = vPolRaum("NUMMER").ToString
            uctKurz.Value = vPolRaum("KURZ").ToString
            uctLang.Value = vPolRaum("LANG").ToString
            uctNation.Value = vPolRaum("NATION").ToString
            uctPreisText.Value = vPolRaum("PREIS_TEXT").ToString
            ucnLDNR.Value = vPolRaum("LDNR").ToString
            uccUnzulassig.ValueChecked = CBool(vPolRaum("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(vPolRaum("STANDART"))
        End If
        vPolRaum = Nothing
        EnableButtons(True)
    End Sub
#End Region
#Region "Toolbar Events"

    ''' <summary>
    ''' Proposes the next ID as MAX(ID)+1, or 1 for an empty table; with IDs 1, 2 and 7 the proposal
    ''' is 8.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        Dim vSQL As String = " SELECT  CASE WHEN  MAX(T_WAEHRUNG.ID) IS NULL THEN 1 ELSE MAX(T_WAEHRUNG.ID)+1 END AS NEW_ID " &
                             " FROM T_WAEHRUNG "
        ucnID.Value = DorlaVex.C_Data.Table(vSQL).Rows(0)("NEW_ID")

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uctNation.Value = ""
        uctPreisText.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Unlocking lets the user override the proposed ID; UniqueID guards it both on every
        ' change and on Save.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    ''' <summary>
    ''' Edit keeps ID locked and clears the NEW flag, so Save takes the update path for the focused
    ''' row.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Each check that fails shows its message and returns before EnableButtons(True), so the form
    ''' stays in edit mode.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim vWaehrungID As Integer
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then Exit Sub

        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
            Call uctKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            Call ucnID.Focus()
            Exit Sub
        End If

        ' The insert procedure gets no NATION or PREIS_TEXT parameter; those fields reach the row
        ' only through the ExecuteFormatSQL call below. An empty LDNR is passed as Nothing, and
        ' the checkboxes are passed as 1 or 0.
        If bbiNeu.Tag = "NEW" Then
            Dim vInsSQL = "midetor_T_WAEHRUNG_INS"
            Dim vIP() As SqlParameter = {DorlaVex.C_Data.ParBindInt32("ID", ucnID.Value),
                                          DorlaVex.C_Data.ParBindDec("NUMMER", 10, 0, ucnNummer.Value),
                                          DorlaVex.C_Data.ParBindNVarCh("KURZ", 10, uctKurz.Value),
                                          DorlaVex.C_Data.ParBindNVarCh("LANG", 40, uctLang.Value),
                                          DorlaVex.C_Data.ParBindDec("LDNR", 4, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                                          DorlaVex.C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0)),
                                          DorlaVex.C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0))}

            Call DorlaVex.C_Data.Table(vInsSQL, vIP)

            vWaehrungID = ucnID.Value
        Else
            ' When editing, the key comes from the focused grid row, not from the locked ucnID.
            vWaehrungID = gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)("ID").ToString
        End If

        ' Both paths finish here by writing all nine controls to the row with this ID, so an edit
        ' is saved by this call alone.
        LanviVo.C_Layout.ExecuteFormatSQL("T_WAEHRUNG", "ID", vWaehrungID, {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz}, {"LANG", uctLang}, {"NATION", uctNation}, {"PREIS_TEXT", uctPreisText}, {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig}})

        ' A checked STANDART resets STANDART to 0 on every other row, leaving this row as the only
        ' standard one. It also writes this Kurz into STRING_CUST_DE of the STRINGS row with ID
        ' 5173.
        If uccStandart.ValueChecked Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE T_WAEHRUNG SET STANDART = 0 WHERE ID <> " & vWaehrungID)
            LanviVo.C_Layout.ExecuteFormatSQL("STRINGS", "ID", 5173, {{"STRING_CUST_DE", uctKurz}})
        End If


        ' The flag must be cleared before the reload, because the refocus triggered by RefreshGrid
        ' re-runs the focused-row handler.
        bbiNeu.Tag = ""
        EnableButtons(True)
        RefreshGrid(vWaehrungID)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The grid is changed only when C_Delete.T_WAEHRUNG returns True. After the deletion, the
        ' ID of the row that took focus, or 0 if none remains, decides the refocus.
        Dim vWaehrungID As Integer = gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)("ID").ToString

        If C_Delete.T_WAEHRUNG(vWaehrungID) = True Then
            Call gvWaehrung.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removal before FocusedRowHandle is read again.
            Application.DoEvents()

            Dim vPolRaum = gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)

            If gvWaehrung.FocusedRowHandle < 0 Then
                vWaehrungID = 0
            Else
                vWaehrungID = vPolRaum("ID").ToString
            End If
            vPolRaum = Nothing
            Call RefreshGrid(vWaehrungID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Call Close()
    End Sub

    ''' <summary>
    ''' Discards the typed values by reloading the controls from the focused row, and relocks ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvWaehrung_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' While an edit is in progress the user cannot move to another row, which keeps the controls
    ''' bound to the row being saved.
    ''' </summary>
    Private Sub gvWaehrung_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvWaehrung.BeforeLeaveRow
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub F_A_T_WAEHRUNG_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button is taken to mean that an edit is pending.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")  ' Möchten Sie die Daten speichern?

                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save is still enabled only if the save exited at a validation step, so
                    ' closing is cancelled to keep the user's input.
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

        ' The grid layout is saved on every close that is not cancelled.
        C_Position.SaveFormDX(Me, New GridControl() {gcWaehrung})
    End Sub

#End Region

#Region "Unique"
    ''' <summary>
    ''' Returns True when a conflict exists. It counts rows with the same Kurz and the same
    ''' UNZULASSIG flag, so one Kurz may exist once as allowed and once as not allowed. The count
    ''' excludes the focused row when editing. An empty Kurz, or no focused row, returns False
    ''' without querying.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False
        ' Unique check for WAEHRUNG.Kurz's
        If uctKurz.Value = "" Or gvWaehrung.FocusedRowHandle < 0 Then Exit Function
        Dim vIDl As String
        'Pro New Rec vIDl = "" , pro edit subj pass ID record to vIDl

        If bbiNeu.Tag = "NEW" Then
            vIDl = ""
        Else
            vIDl = " AND T_WAEHRUNG.ID <> " & gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)("ID").ToString
        End If

        ' Single quotes in Kurz are doubled for the SQL literal. The count becomes a Boolean: 0
        ' gives False, and any count of 1 or more gives True.
        UniqueKurz = DorlaVex.C_Data.Table("SELECT COUNT(T_WAEHRUNG.KURZ) AS POCET " &
                                                " FROM T_WAEHRUNG " &
                                                " WHERE T_WAEHRUNG.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_WAEHRUNG.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) &
                                                vIDl).Rows(0)("POCET")

    End Function

    ''' <summary>
    ''' Runs on every value change, so the conflict message can appear while typing, before Save.
    ''' </summary>
    Private Sub uctWaehrungKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Fehler, "", "")
            Call uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as UniqueKurz for the ID: it counts other rows with this ID and excludes the
    ''' focused row when editing. CInt requires ucnID to hold a number.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False

        If ucnID.Value = "" Or gvWaehrung.FocusedRowHandle < 0 Then Exit Function

        Dim vIDl As String
        'Function for check Unique waehrung ID
        'Pro New Rec vIDl = "" , pro edit subj pass ID record to vIDl

        If bbiNeu.Tag = "NEW" Then
            vIDl = ""
        Else
            vIDl = " AND T_WAEHRUNG.ID <> " & gvWaehrung.GetDataRow(gvWaehrung.FocusedRowHandle)("ID").ToString
        End If

        UniqueID = DorlaVex.C_Data.Table("SELECT COUNT(T_WAEHRUNG.ID) AS POCET " &
                                           " FROM T_WAEHRUNG " &
                                           " WHERE T_WAEHRUNG.ID =" & CInt(ucnID.Value) & vIDl).Rows(0)("POCET")
    End Function

    ''' <summary>
    ''' Shows the conflict as soon as the ID changes, including when New fills in the proposed ID.
    ''' </summary>
    Private Sub ucnWaehrungID_ValueChanged() Handles ucnID.ValueChanged
        ' Unique check for WAEHRUNG ID
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            Call ucnID.Focus()
        End If
    End Sub


#End Region

#Region "---------- drucken, exportieren ---------"
    ''' <summary>
    ''' One handler serves every export button; c_grid.Export receives the clicked item.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiexportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcWaehrung, gvWaehrung, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcWaehrung, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The caption button of the export group opens the export popup menu at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvWaehrung_DoubleClick(sender As Object, e As EventArgs) Handles gvWaehrung.DoubleClick
        ' A double-click counts as Edit only when Edit is enabled and visible, and the hit test
        ' makes sure the click was on a data row rather than a header or empty space.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

#End Region

    Private Sub gvWaehrung_RowCountChanged(sender As Object, e As EventArgs) Handles gvWaehrung.RowCountChanged
        ' Nach edit jo "NCH Fehl" focused Row verselektiert
        Dim row = sender.GetDataRow(sender.FocusedRowHandle)
        ' After a reload or a deletion changes the row count, the controls are resynced with the
        ' focused row if there is one.
        If Not IsNothing(row) Then
            gvWaehrung_FocusedRowChanged(gvWaehrung, Nothing)
        End If
    End Sub
End Class
