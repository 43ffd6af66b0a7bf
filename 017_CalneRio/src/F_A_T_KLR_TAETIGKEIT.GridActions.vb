' Lets the user browse, create, edit and delete activity records shown in a DevExpress grid, with
' a panel of detail controls bound to the focused row. RefreshGrid loads the table and focuses a
' row, and FocusedRowChanged copies that row into the detail controls and returns to browse mode.
' New and Edit switch to edit mode through EnableButtons(False), and bbiNeu.Tag set to "NEW" tells
' Save, UniqueNummer and UniqueID that an insert is in progress. The enabled state of the buttons
' carries the mode: a disabled Close blocks row changes, and an enabled Save makes closing prompt
' for the pending edit.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex

Partial Public Class F_A_T_KLR_TAETIGKEIT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Enable Buttons"
    ''' <summary>
    ''' Value True is browse mode and False is edit mode; the detail group box is enabled opposite
    ''' to the grid-side buttons, so only one side can be used at a time.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And Value
        ' Edit and Delete also need a focused data row (handle 0 or more) and write access, so an
        ' empty grid leaves both disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvTaetigkeit.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvTaetigkeit.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        gvMem.SetValue(Value)
        If Value = True Then gvTaetigkeit.Focus()
    End Sub
#End Region

#Region "RefreshGrid"
    ''' <summary>
    ''' Reloads the whole table from the stored procedure, takes column captions from the matching
    ''' detail controls so headers match the labels, then refocuses the row whose ID is SelID; SelID
    ''' 0 skips the refocus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim I As Integer     'Grid Refresh
        Dim RowHandle As Integer
        gcTaetigkeit.DataSource = C_Data.Table("wfp_T_KLR_TAETIGKEIT_SEL")
        With gvTaetigkeit
            For I = 0 To .Columns.Count - 1
                Select Case .Columns(I).FieldName
                    'Columns die angezeigt werden
                    Case "ID" : .Columns(I).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(I).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(I).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(I).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(I).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(I).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(I).Caption = uccUnzulassig.ValueCaption
                    Case "T_KLR_GRUPPE_LANG" : .Columns(I).Caption = uchKLRGruppe.ValueCaption
                    Case "BAR_KST" : .Columns(I).Caption = uctBarKST.ValueCaption
                    Case "DAG" : .Columns(I).Caption = uccDAG.ValueCaption
                    Case "FERIEN" : .Columns(I).Caption = uccFerien.ValueCaption
                    Case "FREI_GUTHABEN_1" : .Columns(I).Caption = uccFreiGuthaben1.ValueCaption
                    Case "FREI_GUTHABEN_2" : .Columns(I).Caption = uccFreiGuthaben2.ValueCaption
                    Case "ACLKURZ" : .Columns(I).Caption = uchACLorg.ValueCaption

                    ' Columns still read by FocusedRowChanged, such as ID_T_KLR_GRUPPE,
                    ' T_KLR_GRUPPE_NUMMER, ID_ACL_ORG and ACLLANG, are hidden here but stay in the
                    ' data source.
                    Case Else
                        .Columns(I).Visible = False 'Spalte nicht anzeigen

                End Select
            Next
        End With
        gvTaetigkeit.ClearGrouping()
        ' Forces the view to build its rows now, so LocateByDisplayText below searches loaded
        ' data.
        gcTaetigkeit.ForceInitialize()
        gvTaetigkeit.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> 0 Then
            ' RowHandle is still 0 here, so the search starts at the first row and compares the ID
            ' column's display text with SelID as a string; Integer.MinValue is treated as no
            ' match.
            RowHandle = gvTaetigkeit.LocateByDisplayText(RowHandle, gvTaetigkeit.Columns("ID"), CStr(SelID))
            If RowHandle <> Integer.MinValue Then
                gvTaetigkeit.FocusedRowHandle = RowHandle
                ' The handler is called directly so the detail controls and buttons match the row
                ' whether or not the focus change raised the event.
                gvTaetigkeit_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID stays locked after every refresh; only bbiNeu unlocks it.
        ucnID.ValueLock = True
    End Sub
#End Region

#Region "gvTaetigkeit_FocusedRowChanged"
    ''' <summary>
    ''' A negative handle (no rows, group row) clears every detail control; otherwise each control
    ''' takes its column value. It always ends in browse mode, and RefreshGrid, Cancel and
    ''' RowCountChanged call it directly to reload the controls.
    ''' </summary>
    Private Sub gvTaetigkeit_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvTaetigkeit.FocusedRowChanged
        'Zugriff auf Dataset
        Dim row As DataRow = gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle)

        If gvTaetigkeit.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uchKLRGruppe.ValueID = ""
            uchKLRGruppe.Value = ""
            uchKLRGruppe.ValueLong = ""
            uctBarKST.Value = ""
            uccDAG.ValueChecked = False
            uccFerien.ValueChecked = False
            uccFreiGuthaben1.ValueChecked = False
            uccFreiGuthaben2.ValueChecked = False
            uchACLorg.Value = ""
        Else
            ucnID.Value = row.Item("ID").ToString
            ucnNummer.Value = row.Item("NUMMER").ToString
            uctKurz.Value = row.Item("KURZ").ToString
            uctLang.Value = row.Item("LANG").ToString
            ucnLDNR.Value = row.Item("LDNR").ToString
            ' The flag columns are converted implicitly to Boolean, so they need non-null values
            ' such as 0 or 1.
            uccUnzulassig.ValueChecked = row.Item("UNZULASSIG")
            uccStandart.ValueChecked = row.Item("STANDART")
            uchKLRGruppe.ValueID = row.Item("ID_T_KLR_GRUPPE").ToString
            uchKLRGruppe.Value = row.Item("T_KLR_GRUPPE_NUMMER").ToString
            uchKLRGruppe.ValueLong = row.Item("T_KLR_GRUPPE_LANG").ToString
            uctBarKST.Value = row.Item("BAR_KST").ToString
            uccDAG.ValueChecked = row.Item("DAG")
            uccFerien.ValueChecked = row.Item("FERIEN")
            uccFreiGuthaben1.ValueChecked = row.Item("FREI_GUTHABEN_1")
            uccFreiGuthaben2.ValueChecked = row.Item("FREI_GUTHABEN_2")
            uchACLorg.ValueID = row.Item("ID_ACL_ORG").ToString
            uchACLorg.Value = row.Item("ACLKURZ").ToString
            uchACLorg.ValueLong = row.Item("ACLLANG").ToString
        End If
        row = Nothing
        Call EnableButtons(True)
    End Sub
#End Region

#Region "Neu | Bearbeiten | Speichern | Löschen | Close | Abbrechen"

#Region "bbiNeu_ItemClick"
    ''' <summary>
    ''' Enters edit mode for a new record and proposes the next ID: with a highest ID of 41 the
    ''' query returns 42, and with an empty table MAX is NULL and it returns 1.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = "NEW"
        Dim strSql As String = " SELECT  CASE WHEN  MAX(T_KLR_TAETIGKEIT.ID) IS NULL THEN 1 ELSE MAX(T_KLR_TAETIGKEIT.ID)+1 END AS NEW_ID " &
                     " FROM T_KLR_TAETIGKEIT "
        ucnID.Value = C_Data.Table(strSql).Rows(0).Item("NEW_ID")
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uchKLRGruppe.ValueID = ""
        uchKLRGruppe.Value = ""
        uchKLRGruppe.ValueLong = ""
        uctBarKST.Value = ""
        uccDAG.ValueChecked = False
        uccFerien.ValueChecked = False
        uccFreiGuthaben1.ValueChecked = False
        uccFreiGuthaben2.ValueChecked = False
        uchACLorg.Value = ""
        ' The proposed ID can be overwritten; ucnID_ValueChanged and Save both reject an ID that
        ' already exists.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
#End Region

#Region "bbiBearbeiten_ItemClick"

    ''' <summary>
    ''' Clearing the tag makes Save take the update path and makes both uniqueness queries exclude
    ''' the focused row's own ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
#End Region

#Region "bbiSpeichern_ItemClick"
    ''' <summary>
    ''' Saving runs only when RequiredCheckDX returns True; on any failed check the form stays in
    ''' edit mode with Save enabled, which FormClosing relies on.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = True Then
            ' UniqueNummer and UniqueID return True when a duplicate exists, so True here means
            ' abort.
            If UniqueNummer() Then
                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Exklamation, "", "")
                ucnNummer.Focus()
                Exit Sub
            End If
            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exklamation, "", "")
                ucnID.Focus()
                Exit Sub
            End If
            Dim ParID As Integer
            If bbiNeu.Tag = "NEW" Then

                Dim strSql As String = "wfp_T_KLR_TAETIGKEIT_INS"

                ' The insert procedure gets every field except the ACL organisation; empty text
                ' fields are sent as Nothing and checkboxes as 1 or 0.
                Dim Par() As SqlParameter = {C_Data.ParBindInt32("ID", ucnID.Value),
                                             C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value),
                                             C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, If(uctKurz.Value = "", Nothing, uctKurz.Value)),
                                             C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, If(uctLang.Value = "", Nothing, uctLang.Value)),
                                             C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)),
                                             C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked = True, 1, 0)),
                                             C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked = True, 1, 0)),
                                             C_Data.ParBindInt32("ID_T_KLR_GRUPPE", uchKLRGruppe.ValueID),
                                             C_Data.ParBindNVarCh("BAR_KST", uctBarKST.ValueMaxLenght, uctBarKST.Value),
                                             C_Data.ParBindDec("DAG", 1, 0, IIf(uccDAG.ValueChecked = True, 1, 0)),
                                             C_Data.ParBindDec("FERIEN", 1, 0, IIf(uccFerien.ValueChecked = True, 1, 0)),
                                             C_Data.ParBindDec("FREI_GUTHABEN_1", 1, 0, IIf(uccFreiGuthaben1.ValueChecked = True, 1, 0)),
                                             C_Data.ParBindDec("FREI_GUTHABEN_2", 1, 0, IIf(uccFreiGuthaben2.ValueChecked = True, 1, 0))}
                C_Data.Table(strSql, Par)
                ParID = ucnID.Value
            Else
                ' The ID is locked in edit mode, so the focused row's ID matches ucnID here.
                ParID = gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle).Item("ID").ToString
            End If
            ' Runs for both new and edited rows, keyed by ParID, with pairs of column names and
            ' the controls or values supplying them; it is the only call here that passes
            ' ID_ACL_ORG.
            Call LanviVo.C_Layout.ExecuteFormatSQL("T_KLR_TAETIGKEIT",
                                          "ID",
                                          ParID,
                                          New Object(,) {{"ID", ucnID},
                                                         {"NUMMER", ucnNummer},
                                                         {"KURZ", uctKurz.Value},
                                                         {"LANG", uctLang},
                                                         {"LDNR", ucnLDNR},
                                                         {"STANDART", uccStandart},
                                                         {"UNZULASSIG", uccUnzulassig},
                                                         {"ID_T_KLR_GRUPPE", uchKLRGruppe},
                                                         {"BAR_KST", uctBarKST},
                                                         {"DAG", uccDAG},
                                                         {"FREI_GUTHABEN_1", uccFreiGuthaben1},
                                                         {"FREI_GUTHABEN_2", uccFreiGuthaben2},
                                                         {"FERIEN", uccFerien},
                                                         {"ID_ACL_ORG", uchACLorg}})
            ' Keeps STANDART set on at most one row: saving ID 7 with the box checked sets
            ' STANDART to 0 on every row whose ID is not 7.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_KLR_TAETIGKEIT SET STANDART = 0 WHERE ID <> " & ParID)
            End If
            ' Browse mode is restored before the reload, and RefreshGrid then refocuses the saved
            ' record by ParID.
            Call EnableButtons(True)
            Call RefreshGrid(ParID)
        End If
    End Sub
#End Region

#Region "bbiLoschen_ItemClick"
    ''' <summary>
    ''' The delete goes ahead only when C_Delete reports success; the row is then removed from the
    ''' grid's table, and the ID of whichever row takes the focus (0 if none) is reselected after a
    ''' full reload.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        'Zugriff auf Dataset
        Dim intSelID As Integer
        intSelID = gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_KLR_TAETIGKEIT(CStr(intSelID)) Then
            gvTaetigkeit.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal and move its focus before the focused row is read.
            System.Windows.Forms.Application.DoEvents()
            Dim row1 As DataRow = gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle)
            If gvTaetigkeit.FocusedRowHandle < 0 Then
                intSelID = 0
            Else
                intSelID = row1.Item("ID").ToString
            End If
            row1 = Nothing
            RefreshGrid(intSelID)
            Call EnableButtons(True)
        End If
    End Sub
#End Region

#Region "bbiClose_ItemClick"
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "bbiAbbrechen_ItemClick"
    ''' <summary>
    ''' Discards edits by reloading the controls from the focused row and relocks the ID, which
    ''' matters after New unlocked it.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Call gvTaetigkeit_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region

#Region "Sucherfunktion"
    ''' <summary>
    ''' While editing, Close is disabled, so the grid refuses to leave the current row and the
    ''' detail controls cannot be overwritten by another row.
    ''' </summary>
    Private Sub gvTaetigkeit_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvTaetigkeit.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

#Region "Form Closing"
    ''' <summary>
    ''' Save enabled means an edit is pending. Yes saves and keeps the form open if the save left
    ''' edit mode on, No cancels the edit, and Cancel keeps the form open. Layout is stored only
    ''' when closing goes ahead.
    ''' </summary>
    Private Sub F_A_T_KLR_TAETIGKEIT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No : bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel : e.Cancel = True
                    Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me, {gcTaetigkeit})
    End Sub
#End Region

#Region "Unique"
    ''' <summary>
    ''' Returns True when another row has the same NUMMER and the same UNZULASSIG flag, so one
    ''' number can exist once among permitted and once among non-permitted rows. Example: editing ID
    ''' 5 with number 100 unchecked counts rows with NUMMER '100', UNZULASSIG 0 and ID not 5; a
    ''' count of 1 converts to True.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        ' An empty number or a grid without a focused row skips the check and returns False.
        If ucnNummer.Value = "" Or gvTaetigkeit.FocusedRowHandle < 0 Then Exit Function
        Dim strParID As String
        If bbiNeu.Tag = "NEW" Then
            strParID = ""
        Else
            strParID = " AND T_KLR_TAETIGKEIT.ID <> " & gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle).Item("ID").ToString()
        End If
        Dim strSql As String = "SELECT COUNT(T_KLR_TAETIGKEIT.KURZ) AS POCET " &
         " FROM T_KLR_TAETIGKEIT " &
         " WHERE T_KLR_TAETIGKEIT.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "' AND T_KLR_TAETIGKEIT.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked = True, 1, 0) & strParID
        UniqueNummer = C_Data.Table(strSql).Rows(0).Item("POCET")
    End Function
#End Region

#Region "ucnNummer_ValueChanged"
    ''' <summary>
    ''' Gives immediate feedback while typing; Save repeats the same check.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Exklamation, "", "")
            ucnNummer.Focus()
        End If
    End Sub
#End Region

#Region "Unique"
    ''' <summary>
    ''' Returns True when a row with the entered ID exists, apart from the focused row when editing.
    ''' The ID is concatenated unquoted, so it must be numeric. It is skipped when the value is
    ''' empty or no row is focused.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnID.Value = "" Or gvTaetigkeit.FocusedRowHandle < 0 Then Exit Function
        Dim strParID As String
        If bbiNeu.Tag = "NEW" Then
            strParID = ""
        Else
            strParID = " AND T_KLR_TAETIGKEIT.ID <> " & gvTaetigkeit.GetDataRow(gvTaetigkeit.FocusedRowHandle).Item("ID").ToString()
        End If
        Dim strSql As String = "SELECT COUNT(T_KLR_TAETIGKEIT.ID) AS POCET  FROM T_KLR_TAETIGKEIT " &
        " WHERE T_KLR_TAETIGKEIT.ID =" & ucnID.Value & strParID
        UniqueID = C_Data.Table(strSql).Rows(0).Item("POCET")
    End Function
#End Region

#Region "ucnID_ValueChanged"
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exklamation, "", "")
            ucnID.Focus()
        End If
    End Sub
#End Region

#End Region

#Region "ExportHTML_ttt Export, Drucken, ..."

#Region "Export"
    ''' <summary>
    ''' One handler serves every export format and passes the clicked item on to c_grid.Export along
    ''' with the grid.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcTaetigkeit, gvTaetigkeit, e.Item)
    End Sub
#End Region

#Region "Print_Click"
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews the grid with the form's caption as its title.
        JalviVia.C_PrintXtra.DruckPreview(gcTaetigkeit, Text, 1)
    End Sub
#End Region

#Region "rpgExport_CaptionButtonClick"
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Shows the export menu at the current mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' A double-click acts as Edit only when Edit is enabled and visible, and the hit test ignores
    ''' clicks on headers or empty space.
    ''' </summary>
    Private Sub gvTaetigkeit_DoubleClick(sender As Object, e As EventArgs) Handles gvTaetigkeit.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt = GridView.GridControl.PointToClient(MousePosition)

            ' check if you double click in a row
            Dim hitInfo = GridView.CalcHitInfo(pt)
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the row count changes and a data row is focused, the detail controls are reloaded from
    ''' it; sender is used late-bound as the grid view.
    ''' </summary>
    Private Sub gvTaetigkeit_RowCountChanged(sender As Object, e As EventArgs) Handles gvTaetigkeit.RowCountChanged
        Dim DataRow = sender.GetDataRow(sender.FocusedRowHandle)
        If IsNothing(DataRow) = False Then
            gvTaetigkeit_FocusedRowChanged(gvTaetigkeit, Nothing)
        End If
    End Sub

    Private Sub uchACLorg_ValueChanged() Handles uchACLorg.ValueChanged

    End Sub

    ''' <summary>
    ''' Fills the ACL organisation lookup when it asks for data, using the query text from
    ''' C_Uni.SQL_ACL_USER_ALL.
    ''' </summary>
    Private Sub uchACLorg_ValueDataSource() Handles uchACLorg.ValueDataSource
        Call C_Comm.uchSQL(uchACLorg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub

End Class
