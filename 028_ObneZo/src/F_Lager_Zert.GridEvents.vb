' Maintains the certificates linked to one stock booking or inventory booking: tbl "INVENTUR"
' selects the inventory tables, any other value the ordinary booking tables, and ID_Main is the
' booking's key. RefreshGrid loads the linked rows into gvMain; focusing a row copies its values
' into the edit controls in gcData, and EnableButtons switches the form between browse mode and
' edit mode. New and Edit enter edit mode, with bbiNeu.Tag recording which one was used; Save
' writes through ExecuteFormatSQL, then reloads and refocuses the row; Delete removes the focused
' row from the database and from the grid. The certificate lists leave out certificates flagged
' UNZULASSIG and those already linked to the same booking, and bolChange is set after each save or
' delete.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex

Partial Public Class F_Lager_Zert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid for the current tbl and ID_Main and, when pSelID is not zero, refocuses the
    ''' row with that ID. Both queries return the same columns, so the caption loop below serves
    ''' either table. The LEFT JOINs keep a link row even when its certificate or certificate type
    ''' is missing, and those columns are then empty.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim ret As Integer
        Dim sql As String
        ' Save, Delete and the picker queries split on tbl in the same way, so a new table choice
        ' has to be added in every one of them.
        Select Case tbl
            Case "INVENTUR"
                sql = "SELECT LAGERINVENTURBUCHUNG_ZERT.ID," &
                "T_ZERT_ART.KURZ AS ZERT_ART_KURZ," &
                "ADR_ZERT.ID AS ID_ADR_ZERT," &
                "ADR_ZERT.NUMMER," &
                "LAGERINVENTURBUCHUNG_ZERT.PROZENT," &
                "LAGERINVENTURBUCHUNG_ZERT.SUM_KM," &
                "ADR_ZERT.DAT_VON," &
                "ADR_ZERT.DAT_BIS," &
                "CAST (ADR_ZERT.UNZULASSIG AS BIT) AS UNZULASSIG," & 'CAST als bit da kein boolean von db
                "ADR_ZERT.BEMERKUNG	 " &
                "FROM LAGERINVENTURBUCHUNG_ZERT " &
                "LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = LAGERINVENTURBUCHUNG_ZERT.ID_ADR_ZERT " &
                "LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                "WHERE LAGERINVENTURBUCHUNG_ZERT.ID_LAGERINVENTURBUCHUNG = " & CStr(Me.ID_Main) &
                " ORDER BY ADR_ZERT.NUMMER"
            Case Else
                sql = "SELECT LAGERBUCHUNG_ZERT.ID," &
                "T_ZERT_ART.KURZ AS ZERT_ART_KURZ," &
                "ADR_ZERT.ID AS ID_ADR_ZERT," &
                "ADR_ZERT.NUMMER," &
                "LAGERBUCHUNG_ZERT.PROZENT," &
                "LAGERBUCHUNG_ZERT.SUM_KM," &
                "ADR_ZERT.DAT_VON," &
                "ADR_ZERT.DAT_BIS," &
                "CAST (ADR_ZERT.UNZULASSIG AS BIT) AS UNZULASSIG," & 'CAST als bit da kein boolean von db
                "ADR_ZERT.BEMERKUNG	 " &
                "FROM LAGERBUCHUNG_ZERT " &
                "LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = LAGERBUCHUNG_ZERT.ID_ADR_ZERT " &
                "LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                "WHERE LAGERBUCHUNG_ZERT.ID_LAGERBUCHUNG = " & CStr(Me.ID_Main) &
                " ORDER BY ADR_ZERT.NUMMER"
        End Select
        ' Columns are set up by field name after binding. The Case Else hides every field not
        ' named here, including ID and ID_ADR_ZERT, which stay in the data because the focus, save
        ' and delete code still read them.
        Me.gcMain.DataSource = C_Data.Table(sql)
        With Me.gvMain
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ZERT_ART_KURZ" : .Columns(i).Caption = CStr(ColString("33"))
                    Case "NUMMER" : .Columns(i).Caption = CStr(ColString("34"))
                    ' PROZENT and SUM_KM take their captions from the edit controls, so the grid
                    ' header matches the edit field. The 2 and 3 decimals match the formats used
                    ' when a row is focused.
                    Case "PROZENT"
                        .Columns(i).Caption = Me.ucnProzent.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0.00")
                    Case "SUM_KM"
                        .Columns(i).Caption = Me.ucnSummeKM.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case "DAT_VON" : .Columns(i).Caption = CStr(ColString("196"))
                    Case "DAT_BIS" : .Columns(i).Caption = CStr(ColString("197"))
                    Case "UNZULASSIG" : .Columns(i).Caption = CStr(ColString("165"))
                    Case "BEMERKUNG" : .Columns(i).Caption = CStr(ColString("1969"))
                    ' Hidden columns are also left out of the column chooser, so users cannot show
                    ' them again.
                    Case Else : .Columns(i).Visible = False : .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' ret is still 0 here, so the search starts at row handle 0. IDs are compared as display
        ' text: pSelID 17 matches a cell showing "17". Integer.MinValue means no match, and focus
        ' then stays where the grid put it.
        If pSelID <> 0 Then
            ret = Me.gvMain.LocateByDisplayText(ret, Me.gvMain.Columns("ID"), CStr(pSelID))
            If ret <> Integer.MinValue Then Me.gvMain.FocusedRowHandle = ret
            If ret <> Integer.MinValue Then Me.gvMain.SelectRow(ret)
        End If
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' pValue True is browse mode: the gcData box is disabled, and New, Export, Print and Close are
    ''' available. False is edit mode, where only Save and Cancel work. Edit and Delete also need a
    ''' focused data row (handle &gt;= 0), and bolReadOnly blocks New, Edit and Delete in every
    ''' mode. Example: a read-only form in browse mode with row 0 focused has New, Edit and Delete
    ''' off and Export, Print and Close on.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcData)
        Me.bbiNeu.Enabled = If(Me.bolReadOnly, False, pValue)
        Me.bbiBearbeiten.Enabled = (Not Me.bolReadOnly) AndAlso pValue AndAlso (Not Me.gvMain.FocusedRowHandle < 0)
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiLoschen.Enabled = Me.bbiBearbeiten.Enabled
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue
        Me.bbiClose.Enabled = pValue
    End Sub

    Private Sub F_Lager_Zert_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form position and the gcMain layout when the form closes.
        C_Position.SaveFormDX(Me, {Me.gcMain})
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(Me.gcMain, Me.Text, 1)
    End Sub

    ''' <summary>
    ''' One handler serves all seven export formats; e.Item tells c_grid.Export which item was
    ''' clicked.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(Me.gcMain, Me.gvMain, e.Item)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export popup opens from the group caption button only while the export item itself
        ' is shown.
        If Me.bbiExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then Me.pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' bbiClose is enabled only in browse mode, so the focused row cannot change during editing.
    ''' Save and the picker queries read the focused row's ID, so it must stay the row that is being
    ''' edited.
    ''' </summary>
    Private Sub gvMain_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMain.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        ' Double-clicking a data row acts like Edit, but only while Edit is enabled and visible.
        ' The hit test ignores clicks on headers and on empty grid area.
        If Me.bbiBearbeiten.Enabled And (Me.bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always) Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then Me.bbiBearbeiten.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' After rows are added or removed, the edit fields are refilled from the focused data row, if
    ''' there is one.
    ''' </summary>
    Private Sub gvMain_RowCountChanged(sender As Object, e As EventArgs) Handles gvMain.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvMain_FocusedRowChanged(Me.gvMain, Nothing)
    End Sub

    ''' <summary>
    ''' sender and e are not used, so Cancel and RowCountChanged call this directly. With no focused
    ''' data row (handle &lt; 0, e.g. an empty grid) a new row from the bound DataTable gives DBNull
    ''' values, so the certificate field gets empty text; that row is never added to the table.
    ''' </summary>
    Private Sub gvMain_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged
        Dim dr As DataRow
        If Me.gvMain.FocusedRowHandle < 0 Then
            dr = CType(Me.gcMain.DataSource, DataTable).NewRow
        Else
            dr = Me.gvMain.GetFocusedDataRow
        End If
        Me.uchZert.ValueID = dr.Item("ID_ADR_ZERT").ToString
        Me.uchZert.Value = dr.Item("NUMMER").ToString
        Me.ucnProzent.Value = c_format.to_string(dr.Item("PROZENT"), "0.00")
        Me.ucnSummeKM.Value = c_format.to_string(dr.Item("SUM_KM"), "0.000")
        ' Also re-evaluates Edit and Delete for the newly focused row, and ends edit mode when
        ' called from Cancel.
        EnableButtons(True)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' "NEW" marks insert mode; Save and the certificate queries read this tag.
        Me.bbiNeu.Tag = "NEW"
        Me.uchZert.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag marks editing of the focused row.
        Me.bbiNeu.Tag = ""
        Me.uchZert.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Nothing is saved unless the required fields in gcData pass the check, and the form then
        ' stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcData) Then
            Dim id As Integer = 0
            ' id stays 0 for a new row. In the field lists below, the IIf entries give ID_USERS a
            ' name only when id is 0 and DATUM_ANDERUNG a name only when id is not 0; the other
            ' entry gets an empty name.
            If Me.bbiNeu.Tag = "" Then id = CInt(Me.gvMain.GetFocusedRowCellValue("ID"))
            Select Case Me.tbl
                Case "INVENTUR"
                    LanviVo.C_Layout.ExecuteFormatSQL("LAGERINVENTURBUCHUNG_ZERT", "ID", id,
                                       {{IIf(id = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                        {IIf(id = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                        {"ID_LAGERINVENTURBUCHUNG", Me.ID_Main},
                                        {"ID_ADR_ZERT", Me.uchZert},
                                        {"PROZENT", Me.ucnProzent},
                                        {"SUM_KM", Me.ucnSummeKM} _
                                      })
                Case Else
                    LanviVo.C_Layout.ExecuteFormatSQL("LAGERBUCHUNG_ZERT", "ID", id,
                                       {{IIf(id = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                        {IIf(id = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                        {"ID_LAGERBUCHUNG", Me.ID_Main},
                                        {"ID_ADR_ZERT", Me.uchZert},
                                        {"PROZENT", Me.ucnProzent},
                                        {"SUM_KM", Me.ucnSummeKM} _
                                      })
            End Select
            EnableButtons(True)
            ' After an insert, id is still 0, so RefreshGrid selects nothing. After an edit, the
            ' edited row is focused again.
            RefreshGrid(id)
            C_Focus.SetFocus(Me, Me.bbiNeu)
            Me.bolChange = True
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The database delete runs first. If it fails, the message is shown and the grid row is
        ' left as it is.
        Try
            Dim sql As String
            Select Case Me.tbl
                Case "INVENTUR"
                    sql = "DELETE FROM LAGERINVENTURBUCHUNG_ZERT WHERE ID = " & Me.gvMain.GetFocusedRowCellValue("ID")
                Case Else
                    sql = "DELETE FROM LAGERBUCHUNG_ZERT WHERE ID = " & Me.gvMain.GetFocusedRowCellValue("ID")
            End Select
            C_Data.ExecuteSQL(sql)
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End Try
        Dim id As Integer = 0
        ' Deleting the DataRow from the bound table moves focus to another row. DoEvents lets the
        ' grid handle that before the new focused ID is read, and RefreshGrid then refocuses that
        ' row after the reload. Deleting the only row gives a handle below 0, so id is 0.
        Me.gvMain.GetFocusedDataRow.Delete()
        Application.DoEvents()
        Dim row As DataRow = Me.gvMain.GetDataRow(Me.gvMain.FocusedRowHandle)
        If Me.gvMain.FocusedRowHandle < 0 Then id = 0 Else id = CInt(Me.gvMain.GetFocusedRowCellValue("ID"))
        RefreshGrid(id)
        EnableButtons(True)
        Me.bolChange = True
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancel discards the edits by refilling the fields from the focused row, or blank when
        ' there is none. bbiNeu.Tag is left unchanged; the next New or Edit sets it again.
        gvMain_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' A two-step picker: first an address from ADR, then one of that address's allowed
    ''' certificates. If nothing is chosen in either step, uchZert stays unchanged.
    ''' </summary>
    Private Sub uchZert_ValuePressCtrl() Handles uchZert.ValuePressCtrl
        Dim retID As String = ""
        ' Only addresses with at least one allowed certificate are offered. Whole-number address
        ' numbers sort by value, so "9" comes before "10". All other numbers get NULL in the
        ' sort key and are not ordered among themselves.
        Dim sql As String =
            " SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR " &
            "WHERE ADR.ID IN (SELECT ID_ADR FROM ADR_ZERT WHERE UNZULASSIG = 0) " &
            "ORDER BY CASE WHEN ISNUMERIC(ADR.NUMMER + '.0e0')=1 THEN CAST(ADR.NUMMER as bigint) ELSE NULL END"
        If C_Position.GridHelp(Me, " ", retID, sql) Then
            Select Case Me.tbl
                Case "INVENTUR"
                    ' The LEFT JOIN with the "ID IS NULL" test keeps only certificates not yet
                    ' linked to this booking. When editing, the focused link row's own ID is left
                    ' out of the join, so the certificate it already holds still appears. Example:
                    ' a booking has link 5 with certificate A and link 6 with certificate B;
                    ' editing link 5 offers A but not B.
                    sql = "SELECT ADR_ZERT.ID," &
                                  "T_ZERT_ART.KURZ as 'Art', " &
                                  "ADR_ZERT.NUMMER as 'Nummer', " &
                                  "ADR_ZERT.PROZENT as 'Prozent', " &
                                  "ADR_ZERT.DAT_VON AS 'Gültig von', " &
                                  "ADR_ZERT.DAT_BIS AS 'Gültig bis', " &
                                  "ADR_ZERT.BEMERKUNG as 'Bemerkung' " &
                                  "FROM ADR_ZERT " &
                                  "LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                                  "LEFT JOIN LAGERINVENTURBUCHUNG_ZERT " &
                                  "ON LAGERINVENTURBUCHUNG_ZERT.ID_LAGERINVENTURBUCHUNG = " & Me.ID_Main & " " &
                                  "AND LAGERINVENTURBUCHUNG_ZERT.ID_ADR_ZERT = ADR_ZERT.ID" &
                                  If(Me.bbiNeu.Tag = "NEW", "", " AND LAGERINVENTURBUCHUNG_ZERT.ID <> " & Me.gvMain.GetFocusedRowCellValue("ID")) &
                                  " WHERE isnull(ADR_ZERT.UNZULASSIG,0) = 0 AND LAGERINVENTURBUCHUNG_ZERT.ID IS NULL" &
                                  " AND ADR_ZERT.ID_ADR = " & retID & " ORDER BY ADR_ZERT.NUMMER"
                Case Else
                    sql = "SELECT ADR_ZERT.ID," &
                                  "T_ZERT_ART.KURZ as 'Art', " &
                                  "ADR_ZERT.NUMMER as 'Nummer', " &
                                  "ADR_ZERT.PROZENT as 'Prozent', " &
                                  "ADR_ZERT.DAT_VON AS 'Gültig von', " &
                                  "ADR_ZERT.DAT_BIS AS 'Gültig bis', " &
                                  "ADR_ZERT.BEMERKUNG as 'Bemerkung' " &
                                  "FROM ADR_ZERT " &
                                  "LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                                  "LEFT JOIN LAGERBUCHUNG_ZERT " &
                                  "ON LAGERBUCHUNG_ZERT.ID_LAGERBUCHUNG = " & Me.ID_Main & " " &
                                  "AND LAGERBUCHUNG_ZERT.ID_ADR_ZERT = ADR_ZERT.ID" &
                                  If(Me.bbiNeu.Tag = "NEW", "", " AND LAGERBUCHUNG_ZERT.ID <> " & Me.gvMain.GetFocusedRowCellValue("ID")) &
                                  " WHERE isnull(ADR_ZERT.UNZULASSIG,0) = 0 AND LAGERBUCHUNG_ZERT.ID IS NULL" &
                                  " AND ADR_ZERT.ID_ADR = " & retID & " ORDER BY ADR_ZERT.NUMMER"
            End Select
            ' retID held the chosen address and is cleared before it is reused for the certificate
            ' choice.
            retID = ""
            If C_Position.GridHelp(Me, Me.uchZert.ValueCaption, retID, sql) Then
                Me.uchZert.ValueID = retID
                Me.uchZert.ValuePressCtrlOK = "ID"
            End If
        End If
    End Sub

    Private Sub uchZert_ValueChanged() Handles uchZert.ValueChanged

    End Sub

    ''' <summary>
    ''' Gives uchZert its list with the same filter as the picker's second step, but without
    ''' limiting it to one address. It offers allowed certificates that are not yet linked to this
    ''' booking, plus the certificate of the row being edited.
    ''' </summary>
    Private Sub uchZert_ValueDataSource() Handles uchZert.ValueDataSource
        Dim sql As String
        Select Case Me.tbl
            Case "INVENTUR"
                sql = "SELECT ADR_ZERT.ID,ADR_ZERT.NUMMER FROM ADR_ZERT " &
                               "LEFT JOIN LAGERINVENTURBUCHUNG_ZERT " &
                               "ON LAGERINVENTURBUCHUNG_ZERT.ID_LAGERINVENTURBUCHUNG = " & Me.ID_Main & " " &
                               "AND LAGERINVENTURBUCHUNG_ZERT.ID_ADR_ZERT = ADR_ZERT.ID" &
                               If(Me.bbiNeu.Tag = "NEW", "", " AND LAGERINVENTURBUCHUNG_ZERT.ID <> " & Me.gvMain.GetFocusedRowCellValue("ID")) &
                               " WHERE isnull(ADR_ZERT.UNZULASSIG,0) = 0 AND LAGERINVENTURBUCHUNG_ZERT.ID IS NULL" &
                               " ORDER BY ADR_ZERT.NUMMER"
            Case Else
                sql = "SELECT ADR_ZERT.ID,ADR_ZERT.NUMMER FROM ADR_ZERT " &
                               "LEFT JOIN LAGERBUCHUNG_ZERT " &
                               "ON LAGERBUCHUNG_ZERT.ID_LAGERBUCHUNG = " & Me.ID_Main & " " &
                               "AND LAGERBUCHUNG_ZERT.ID_ADR_ZERT = ADR_ZERT.ID" &
                               If(Me.bbiNeu.Tag = "NEW", "", " AND LAGERBUCHUNG_ZERT.ID <> " & Me.gvMain.GetFocusedRowCellValue("ID")) &
                               " WHERE isnull(ADR_ZERT.UNZULASSIG,0) = 0 AND LAGERBUCHUNG_ZERT.ID IS NULL" &
                               " ORDER BY ADR_ZERT.NUMMER"
        End Select
        C_Comm.uchSQL(Me.uchZert, sql)
    End Sub

End Class
