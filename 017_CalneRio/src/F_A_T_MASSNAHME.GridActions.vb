' Runs an editing form for T_MASSNAHME records: a grid lists rows from midetor_T_MASSNAHME_SEL,
' and the focused row is copied into the editor controls. Ribbon buttons switch between browse
' mode and edit mode through EnableButtons. While bbiNeu.Tag holds "NEW", the next save inserts a
' row before the field update. Saving validates, writes the fields, then reloads the grid and
' refocuses the saved ID. Leaving the row or closing the form is blocked or prompted while
' editing, judged from the enabled state of the close and save buttons.
Imports DevExpress.XtraGrid
Imports LanviVo
Imports DorlaVex
Imports JalviVia

Partial Public Class F_A_T_MASSNAHME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebinds the grid and captions the known columns from the matching editors. Every other
    ''' column is hidden, also from the column chooser. A non-zero pSelID then focuses the row whose
    ''' ID column shows that value; 0 leaves focus wherever the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim RowHandle As Integer

        gcMassnahme.DataSource = C_Data.Table("midetor_T_MASSNAHME_SEL")

        With gvMassnahme
            For col As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(col).FieldName
                    Case "ID" : .Columns(col).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(col).Caption = uctNummer.ValueCaption
                    Case "KURZ" : .Columns(col).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(col).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(col).Caption = ucnLDNR.ValueCaption
                    Case "IST_HE" : .Columns(col).Caption = uccIstHe.ValueCaption
                    Case "STANDART" : .Columns(col).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(col).Caption = uccUnzulassig.ValueCaption

                    Case Else
                        .Columns(col).Visible = False
                        .Columns(col).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvMassnahme.ClearGrouping()
        gcMassnahme.ForceInitialize()
        gvMassnahme.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            ' RowHandle is still 0 here, so the search starts at the first row. Integer.MinValue
            ' means no match, and focus is then left unchanged.
            RowHandle = gvMassnahme.LocateByDisplayText(RowHandle, gvMassnahme.Columns("ID"), pSelID)
            If RowHandle <> Integer.MinValue Then
                gvMassnahme.FocusedRowHandle = RowHandle
                ' Called directly so the editors are refilled from the new data source even when
                ' focus lands on the same handle as before.
                gvMassnahme_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor is locked after every refresh; only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Fills the editors from the focused row, or blanks them when the handle is negative (no data
    ''' row focused). It is also called with Nothing arguments from RefreshGrid, cancel and
    ''' RowCountChanged, so it must not use e. It always ends by restoring the browse-state buttons.
    ''' </summary>
    Private Sub gvMassnahme_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMassnahme.FocusedRowChanged
        Dim dr As DataRow = gvMassnahme.GetDataRow(gvMassnahme.FocusedRowHandle)
        If gvMassnahme.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            uctNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccIstHe.ValueChecked = False
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = dr("ID").ToString
            uctNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            uccIstHe.ValueChecked = dr("IST_HE")
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
        End If
        dr = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters insert mode and proposes one above the current maximum ID, or 1 for an empty table; a
    ''' maximum of 41 proposes 42. ID is unlocked so the user may override it, and
    ''' ucnID_ValueChanged checks for duplicates.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        Dim SQL As String = " SELECT  CASE WHEN  MAX(T_MASSNAHME.ID) IS NULL THEN 1 ELSE MAX(T_MASSNAHME.ID)+1 END AS NEW_ID  FROM T_MASSNAHME "
        ucnID.Value = CStr(DorlaVex.C_Data.Table(SQL).Rows(0)("NEW_ID"))
        uctNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccIstHe.ValueChecked = False
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ucnID.ValueLock = False
        uctNummer.Focus()
    End Sub

    ''' <summary>
    ''' Edit mode keeps the shown values and clears the NEW marker, so saving updates the focused
    ''' row's ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctNummer.Focus()
    End Sub

    ''' <summary>
    ''' ID starts as the focused row's ID, or 0 if none is focused. A new record first gets a row
    ''' with ID, KURZ and LANG. ExecuteFormatSQL then writes all editor values by ID for both new
    ''' and edited records.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer
        If gvMassnahme.FocusedRowHandle >= 0 Then ID = CInt(gvMassnahme.GetDataRow(gvMassnahme.FocusedRowHandle)("ID").ToString)
        If LanviVo.C_Layout.RequiredCheckDX("", gcMassnahmen) Then
            If UniqueID() = True Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.IconInformation, "", "")
                ucnID.Focus()
            Else
                Dim Pars() As Microsoft.Data.SqlClient.SqlParameter
                If bbiNeu.Tag = "NEW" Then
                    Pars = {
                        C_Data.ParBindInt32("ID", ucnID.Value),
                        C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                        C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)
                    }
                    C_Data.Table("midetor_T_MASSNAHME_INS", Pars)
                    ' From here the ID entered in the editor, not the focused row's ID, identifies
                    ' the record.
                    ID = ucnID.Value
                    bbiNeu.Tag = ""
                End If
                LanviVo.C_Layout.ExecuteFormatSQL("T_MASSNAHME", "ID", ID, {
                        {"NUMMER", uctNummer},
                        {"KURZ", uctKurz},
                        {"LANG", uctLang},
                        {"LDNR", ucnLDNR},
                        {"IST_HE", uccIstHe},
                        {"STANDART", uccStandart},
                        {"UNZULASSIG", uccUnzulassig}})
                ' Only one row keeps STANDART: when this row has it checked, it is cleared on
                ' every other row.
                If uccStandart.ValueChecked Then
                    C_Data.ExecuteSQL("UPDATE T_MASSNAHME SET STANDART = 0 WHERE ID <> " & ID)
                End If
                EnableButtons(True)
                ' Reloads and refocuses the saved record; saving new ID 42 focuses the row with ID
                ' 42.
                RefreshGrid(ID)
            End If
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The grid row is removed only when C_Delete.T_MASSNAHME returns True.
        Dim ID As Integer = CInt(gvMassnahme.GetDataRow(gvMassnahme.FocusedRowHandle)("ID").ToString)

        If C_Delete.T_MASSNAHME(ID) Then
            gvMassnahme.GetFocusedDataRow.Delete()
            ' Lets pending messages run before the focused handle is read, so the row that took
            ' the deleted one's place is picked up.
            Application.DoEvents()
            Dim dr As DataRow = gvMassnahme.GetDataRow(gvMassnahme.FocusedRowHandle)
            If gvMassnahme.FocusedRowHandle < 0 Then
                ' Empty grid: RefreshGrid(0) skips the locate step.
                ID = 0
            Else
                ID = CInt(dr("ID").ToString)
            End If
            dr = Nothing
            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancel clears the NEW marker, refills the editors from the focused row and relocks ID.
        bbiNeu.Tag = ""
        gvMassnahme_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvMassnahme_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMassnahme.BeforeLeaveRow
        ' Row changes are allowed only while bbiClose is enabled, so navigation follows the same
        ' button state that marks browse mode.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_MASSNAHME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button means an edit is open. Yes tries to save and stops the close if
        ' the button is still enabled, as after a failed check. No cancels the edit, and Cancel
        ' stops the close.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is stored only when the close goes ahead.
        C_Position.SaveFormDX(Me, {gcMassnahme})
    End Sub

    ''' <summary>
    ''' True when another row already holds the ID in ucnID; a count of 1 converts to True. In edit
    ''' mode the focused row's own ID is excluded, so an unchanged ID is no clash. In insert mode
    ''' every row counts, and an empty ID gives False.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim Out As Boolean = False
        If ucnID.Value <> "" Then
            Dim Where As String
            If bbiNeu.Tag = "NEW" Then Where = "" Else Where = " AND T_MASSNAHME.ID <> " & gvMassnahme.GetDataRow(gvMassnahme.FocusedRowHandle)("ID").ToString
            Out = CBool(DorlaVex.C_Data.Table("SELECT COUNT(T_MASSNAHME.ID) AS POCET " & _
                                           " FROM T_MASSNAHME " & _
                                           " WHERE T_MASSNAHME.ID =" & CInt(ucnID.Value).ToString(Globalization.CultureInfo.InvariantCulture) & Where).Rows(0)("POCET"))
        End If
        Return Out
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns on a duplicate ID as soon as the value changes; saving repeats the check.
        If UniqueID() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.IconInformation, "", "")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick
        ' One handler serves all export buttons and passes the clicked item along with the grid
        ' and view.
        c_grid.Export(gcMassnahme, gvMassnahme, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMassnahme, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvMassnahme_DoubleClick(sender As Object, e As EventArgs) Handles gvMassnahme.DoubleClick
        ' A double-click acts as the edit button only when that button is enabled and visible.
        ' Hit-testing the mouse position ignores clicks outside data rows, such as on headers.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvMassnahme_RowCountChanged(sender As Object, e As EventArgs) Handles gvMassnahme.RowCountChanged
        ' After rows are added or removed, the editors are refilled if a data row is focused;
        ' sender is used late-bound here.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvMassnahme_FocusedRowChanged(gvMassnahme, Nothing)
    End Sub
End Class
