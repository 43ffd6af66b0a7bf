' Maintains postal-code and place records: a grid lists rows from a stored procedure, and focusing
' a row copies its values into the edit controls. Ribbon buttons move the form between browsing
' and editing through EnableButtons. bbiNeu.Tag decides whether saving inserts a record ("NEW") or
' updates the focused row; after saving, the grid is reloaded and the saved row is refocused.
' Entering a postal code while a nation is set fills place, state and district from an existing
' record. Changing the nation clears state and district, and changing the state clears the
' district, because each lookup list is filtered by its parent selection.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore

Partial Public Class F_A_TSP_PLZ_ORT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ' ------------------------------------------------------------------------
    ' Zellname  : Master -> TSP -> PLZ Ort Form
    '
    ' Kurzbez.  : TSP_PLZ_ORT
    ' Beschreib.: PLZ Orte Definition
    '------------------------------------------------------------------------

    '

#Region "Form Basic Events / Methods"

    ''' <summary>
    ''' Rebinds the grid to the procedure result and gives each shown column the caption of its edit
    ''' control, so grid headers match the form labels. It then refocuses the row whose ID text
    ''' equals pSelID; a pSelID of 0 (what Nothing compares equal to for Integer) skips the refocus.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        '
        Dim sRowCaption As Collection
        '
        gcPlzOrt.DataSource = C_Data.Table("wfp_TSP_PLZ_ORT_SEL")
        'Load Caption
        sRowCaption = C_Loc.LoadColString(0, "262", "")
        '
        With gvPlzOrt
            '
            '     GridBand-Definition übergehen
            '     Columns-Definition in RowCnt
            '
            For RowCnt As Integer = 0 To .Columns.Count - 1
                ' Any column not listed is hidden but stays in the data, so the ID_T_* keys and
                ' *_LANG texts remain available to gvPlzOrt_FocusedRowChanged.
                Select Case .Columns(RowCnt).FieldName
                    Case "ID"
                        ' The caption for ID comes from localized string "262", so that key must
                        ' be present in the collection loaded above.
                        .Columns(RowCnt).Caption = sRowCaption.Item("262")
                    Case "PLZ"
                        .Columns(RowCnt).Caption = uctPLZ.ValueCaption
                    Case "ORT"
                        .Columns(RowCnt).Caption = uctORT.ValueCaption
                    Case "T_NATIONEN_KURZ_NATIO"
                        .Columns(RowCnt).Caption = uchNationen.ValueCaption
                    Case "T_BUNDESLAND_KURZ"
                        .Columns(RowCnt).Caption = uchBundesland.ValueCaption
                    Case "T_LANDKREIS_NUMMER"
                        .Columns(RowCnt).Caption = uchLandkreis.ValueCaption
                    Case Else
                        .Columns(RowCnt).Visible = False
                End Select
            Next RowCnt
        End With
        '
        gvPlzOrt.ClearGrouping()
        ' Forces columns and rows to exist before LocateByDisplayText searches them.
        gcPlzOrt.ForceInitialize()
        gvPlzOrt.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        If Not pSelID = Nothing Then
            Dim rowHandle As Integer
            ' rowHandle is still 0 here, so the search starts at the first row; Int32.MinValue is
            ' treated as "not found".
            rowHandle = gvPlzOrt.LocateByDisplayText(rowHandle, gvPlzOrt.Columns("ID"), pSelID)
            If Not rowHandle = Int32.MinValue Then
                gvPlzOrt.FocusedRowHandle = rowHandle
                ' Calls the handler directly so the edit controls are refilled from the reloaded
                ' data whether or not the focus event fires.
                gvPlzOrt_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Only the nation list is loaded up front; the state and district lists are built on demand in
    ''' their ValueDataSource handlers.
    ''' </summary>
    Private Sub ValueData()
        '
        'ValueData
        C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")

    End Sub

#Region "Grid"

    ''' <summary>
    ''' Copies the focused row into the edit controls, or blanks them all for a negative handle,
    ''' then returns to browse mode. RefreshGrid, cancel and RowCountChanged call it with Nothing
    ''' arguments, so it must not use sender or e.
    ''' </summary>
    Private Sub gvPlzOrt_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvPlzOrt.FocusedRowChanged
        '
        'Mapping Control zu Datarow
        Dim vRow As DataRow

        ' GetDataRow gives no row for negative handles, so vRow is read only in the Else branch.
        vRow = CType(gvPlzOrt.GetDataRow(gvPlzOrt.FocusedRowHandle), DataRow)
        '
        If gvPlzOrt.FocusedRowHandle < 0 Then
            '
            uctORT.Value = ""
            uctPLZ.Value = ""
            uchNationen.ValueID = ""
            uchNationen.Value = ""
            uchNationen.ValueLong = ""
            uchBundesland.ValueID = ""
            uchBundesland.Value = ""
            uchBundesland.ValueLong = ""
            uchLandkreis.ValueID = ""
            uchLandkreis.Value = ""
            uchLandkreis.ValueLong = ""
            '
        Else
            '
            'ValueControl
            uctORT.Value = vRow("ORT").ToString()
            uctPLZ.Value = vRow("PLZ").ToString()
            ' Each lookup control holds three parts: ValueID the foreign key, Value the short
            ' code, ValueLong the long text.
            uchNationen.ValueID = vRow("ID_T_NATIONEN").ToString()
            uchNationen.Value = vRow("T_NATIONEN_KURZ_NATIO").ToString()
            uchNationen.ValueLong = vRow("T_NATIONEN_LANG").ToString()
            uchBundesland.ValueID = vRow("ID_T_BUNDESLAND").ToString()
            uchBundesland.Value = vRow("T_BUNDESLAND_KURZ").ToString()
            uchBundesland.ValueLong = vRow("T_BUNDESLAND_LANG").ToString()
            uchLandkreis.ValueID = vRow("ID_T_LANDKREIS").ToString()
            uchLandkreis.Value = vRow("T_LANDKREIS_NUMMER").ToString()
            uchLandkreis.ValueLong = vRow("T_LANDKREIS_LANG").ToString()

            '
        End If
        '
        vRow = Nothing
        '
        EnableButtons(True)

    End Sub

#End Region

#Region "DX Ribbon / Menue / Button Form Events"

    ''' <summary>
    ''' Copy mode switches to insert but keeps the current control values as a template for the new
    ''' record.
    ''' </summary>
    Private Sub bbiNeuUndKopie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick
        'bbiNeuUndKopie
        EnableButtons(False)
        '
        bbiNeu.Tag = "NEW"
        ' lastButton records which button began the edit so saving can return focus to it.
        lastButton = bbiNeuUndKopie
        '
        uctPLZ.Focus()
        '
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        'bbiNeu
        EnableButtons(False)
        '
        bbiNeu.Tag = "NEW"
        lastButton = bbiNeu
        '
        uctORT.Value = ""
        uctPLZ.Value = ""
        uchNationen.ValueID = ""
        uchNationen.Value = ""
        uchNationen.ValueLong = ""
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        uchLandkreis.ValueID = ""
        uchLandkreis.Value = ""
        uchLandkreis.ValueLong = ""
        uctPLZ.Focus()
        '
    End Sub

    ''' <summary>
    ''' Clearing the tag makes saving update the focused row instead of inserting.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        'bbiBearbeiten
        EnableButtons(False)
        lastButton = bbiBearbeiten
        bbiNeu.Tag = ""
        uctPLZ.Focus()
    End Sub

    ''' <summary>
    ''' Saving checks required controls, demands at least one of place, state or district, and
    ''' obtains the row ID (new or focused). It then writes every mapped control to TSP_PLZ_ORT for
    ''' that ID and reloads the grid on it. On any early exit, EnableButtons(True) is not reached,
    ''' so Save stays enabled.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        'bbiSpeichern
        Dim Params() As SqlParameter
        Dim SQL As String
        Dim Proc As String
        '
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub
        '
        If uctORT.Value = "" And uchBundesland.ValueID = "" And uchLandkreis.ValueID = "" Then
            ' FE-GL-90 receives the three captions inside the braces as message parameters.
            C_MssgBox.Meldung("FE-GL-90{" & uctORT.ValueCaption & ", " & uchBundesland.ValueCaption & ", " & uchLandkreis.ValueCaption & "}")
            uctORT.Focus()
            Exit Sub
        End If
        '
        Dim RowIDInt32 As Int32
        ' Any tag other than "NEW", including an empty one, takes the update path.
        If bbiNeu.Tag = "NEW" Then
            '
            Proc = "wfp_TSP_PLZ_ORT_INS"
            ' An empty place is sent as DBNull and an empty state or district as Nothing; the
            ' nation ID is passed as entered.
            Params = New SqlParameter() {
                C_Data.ParBindNVarCh("PLZ", uctPLZ.ValueMaxLenght, uctPLZ.Value),
                C_Data.ParBindInt32("ID_T_NATIONEN", uchNationen.ValueID),
                C_Data.ParBindNVarCh("ORT", uctORT.ValueMaxLenght, If(uctORT.Value <> "", uctORT.Value, DBNull.Value)),
                C_Data.ParBindInt32("ID_T_BUNDESLAND", IIf(uchBundesland.ValueID = "", Nothing, uchBundesland.ValueID)),
                C_Data.ParBindInt32("ID_T_LANDKREIS", IIf(uchLandkreis.ValueID = "", Nothing, uchLandkreis.ValueID))
            }
            ' The new ID is read from the first cell of the first row returned by the insert
            ' procedure.
            RowIDInt32 = CInt(C_Data.Table(Proc, Params).Rows(0)(0))

        Else
            ' The ID text is implicitly converted to Int32.
            RowIDInt32 = CType(gvPlzOrt.GetDataRow(gvPlzOrt.FocusedRowHandle), DataRow).Item("ID").ToString()
        End If

        SQL = "TSP_PLZ_ORT"
        ' Each pair maps a table column to the control supplying its value; the row is selected by
        ' ID = RowIDInt32, so an inserted row is also written through here.
        LanviVo.C_Layout.ExecuteFormatSQL(SQL, "ID", RowIDInt32, New Object(,) {{"PLZ", uctPLZ},
                                                                        {"ORT", uctORT},
                                                                        {"ID_T_NATIONEN", uchNationen},
                                                                        {"ID_T_BUNDESLAND", uchBundesland},
                                                                        {"ID_T_LANDKREIS", uchLandkreis}})
        EnableButtons(True)
        ' Reloads the grid and refocuses the saved row; the focus handler re-enables the buttons.
        RefreshGrid(RowIDInt32)
        C_Focus.SetFocus(Me, lastButton)

    End Sub

    ''' <summary>
    ''' C_Delete.TSP_PLZ_ORT must return True before the row is removed from the local table. The
    ''' grid is then reloaded on whichever row took focus.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Löschen
        'Bestimme aktuelle Zeile
        Dim cID As Integer = CType(gvPlzOrt.GetDataRow(gvPlzOrt.FocusedRowHandle), DataRow).Item("ID").ToString()
        '
        If C_Delete.TSP_PLZ_ORT(cID) Then
            '
            gvPlzOrt.GetFocusedDataRow.Delete()
            ' Lets the grid process the deletion and move focus before FocusedRowHandle is read
            ' again.
            Application.DoEvents()
            '
            Dim vRow As DataRow = CType(gvPlzOrt.GetDataRow(gvPlzOrt.FocusedRowHandle), DataRow)
            If gvPlzOrt.FocusedRowHandle < 0 Or _
               gvPlzOrt.FocusedRowHandle > gvPlzOrt.RowCount - 1 Then
                ' 0 makes RefreshGrid skip relocating, for example after deleting the last
                ' remaining row.
                cID = 0
            Else
                cID = vRow("ID").ToString()
            End If
            vRow = Nothing
            '
            RefreshGrid(cID)
            EnableButtons(True)
            '
        End If

    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, which handles unsaved edits.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling refills the controls from the focused row, discarding edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        'Abbrechen
        gvPlzOrt_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvPlzOrt_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvPlzOrt.BeforeLeaveRow
        ' Focus may leave the current row only while Close is enabled, which keeps the grid fixed
        ' on the record during any state in which Close is disabled.
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled Save button is taken to mean unsaved edits. Yes tries to save, No discards,
    ''' Cancel keeps the form open. The layout is stored only when closing proceeds.
    ''' </summary>
    Private Sub F_A_TSP_PLZ_ORT_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22") ' SI-GL-22=Benutzeränderungen speicher?
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save still enabled means the save exited early, for example on failed
                    ' validation, so closing is cancelled.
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

        C_Position.SaveFormDX(Me, {gcPlzOrt})

    End Sub

    ''' <summary>
    ''' One handler serves every export button; e.Item tells C_Grid.Export which format was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles _
        bbiExportToHTML.ItemClick,
        bbiExportToXLSX.ItemClick,
        bbiExportToPDF.ItemClick,
        bbiExportToText.ItemClick,
        bbiExportToXLS.ItemClick,
        bbiExportToRTF.ItemClick,
        bbiExportToMHT.ItemClick

        C_Grid.Export(gcPlzOrt, gvPlzOrt, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcPlzOrt, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse cursor.
        pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub

#End Region

    ''' <summary>
    ''' Counts records with the same nation and postal code; an empty value is matched with IS NULL.
    ''' In update mode the focused row's own ID is excluded. Example: nation "5", PLZ "12345",
    ''' editing ID 17 gives WHERE ID_T_NATIONEN = 5 AND PLZ = '12345' AND ID &lt;&gt; 17.
    ''' </summary>
    Private Function UniqueValue()

        ' Single quotes in the postal code are doubled so the value stays one SQL string literal.
        Dim vCount As Object = C_Data.Table("SELECT COUNT( TSP_PLZ_ORT.ID) AS POCET " & _
                                          " FROM TSP_PLZ_ORT" & _
                                          " WHERE TSP_PLZ_ORT.ID_T_NATIONEN " & If(uchNationen.ValueID = "", " IS NULL ", "= " & IdLiteral(uchNationen.ValueID)) & _
                                          " AND TSP_PLZ_ORT.PLZ " & If(uctPLZ.Value = "", " IS NULL ", "= '" & uctPLZ.Value.Replace("'", "''") & "'") & _
                                          If(CType(bbiNeu.Tag, String) = "NEW", "", " AND ID <> " & CType(gvPlzOrt.GetDataRow(gvPlzOrt.FocusedRowHandle), DataRow).Item("ID").ToString())).Rows(0).Item("POCET")

        Return vCount

    End Function

    ''' <summary>
    ''' Turns an ID into an SQL literal: empty gives "0". Otherwise the text is parsed as an integer
    ''' with invariant culture and reformatted, so " +42" becomes "42" and non-numeric text throws
    ''' instead of reaching the SQL.
    ''' </summary>
    Private Shared Function IdLiteral(pValueID As String) As String
        If pValueID = "" Then Return "0"
        Return Integer.Parse(pValueID, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The lookup runs only when both postal code and nation are set.
    ''' </summary>
    Private Sub uctPLZ_ValueChanged() Handles uctPLZ.ValueChanged

        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then
            GetOrtBundeslandLandkreis()
        End If

    End Sub

    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        'uchNationen_ValueChanged
        'löschen von Bundesland und Kreis 
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        ' Calling the state handler directly clears the district too.
        uchBundesland_ValueChanged()
        '
        If uctPLZ.Value <> "" And uchNationen.ValueID <> "" Then
            GetOrtBundeslandLandkreis()
        End If
        '
    End Sub

    ''' <summary>
    ''' The district list depends on the state, so any state change clears the district.
    ''' </summary>
    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        'uchBundesland_ValueChanged

        uchLandkreis.ValueID = ""
        uchLandkreis.Value = ""
        uchLandkreis.ValueLong = ""

    End Sub

    ''' <summary>
    ''' Takes the alphabetically first place for the selected nation and postal code. The left joins
    ''' still return a match whose state or district is missing, with empty codes. If nothing
    ''' matches, the controls are left unchanged.
    ''' </summary>
    Private Sub GetOrtBundeslandLandkreis()
        '
        Dim tblPlzOrtBundeslandLandkreis As DataTable
        '
        tblPlzOrtBundeslandLandkreis = C_Data.Table(" SELECT TOP 1 TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG, " & _
                                                  "  TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " & _
                                                  " FROM TSP_PLZ_ORT " & _
                                                  " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND" & _
                                                  " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS" & _
                                                  " WHERE TSP_PLZ_ORT.ID_T_NATIONEN =" & IdLiteral(uchNationen.ValueID) & " AND TSP_PLZ_ORT.PLZ='" & uctPLZ.Value.Replace("'", "''") & "'" & _
                                                  " ORDER BY TSP_PLZ_ORT.ORT")
        '
        If tblPlzOrtBundeslandLandkreis.Rows.Count = 1 Then
            '
            uctORT.Value = tblPlzOrtBundeslandLandkreis.Rows(0)("ORT").ToString()
            '
            If tblPlzOrtBundeslandLandkreis.Rows(0)("ID_T_BUNDESLAND").ToString() = "" Then
                '
                uchBundesland.ValueID = tblPlzOrtBundeslandLandkreis.Rows(0)("ID_T_BUNDESLAND").ToString()
                uchBundesland.Value = ""
                uchBundesland.ValueLong = ""
                ' The match has no state, so the state is set empty and the district cleared,
                ' while the place stays filled.
                uchBundesland_ValueChanged()
                Exit Sub
                '
            Else
                '
                uchBundesland.ValueID = tblPlzOrtBundeslandLandkreis.Rows(0)("ID_T_BUNDESLAND").ToString()
                ' With a state present, the district is copied from the same match and is empty if
                ' the match has none.
                uchBundesland.Value = tblPlzOrtBundeslandLandkreis.Rows(0)("BUNDES_KURZ").ToString()
                uchBundesland.ValueLong = tblPlzOrtBundeslandLandkreis.Rows(0)("BUNDES_LANG").ToString()
                '
                uchLandkreis.ValueID = tblPlzOrtBundeslandLandkreis.Rows(0)("ID_T_LANDKREIS").ToString()
                uchLandkreis.Value = tblPlzOrtBundeslandLandkreis.Rows(0)("LAND_NUM").ToString()
                uchLandkreis.ValueLong = tblPlzOrtBundeslandLandkreis.Rows(0)("LAND_LANG").ToString()
            End If
            '
        End If
        '
        tblPlzOrtBundeslandLandkreis = Nothing
        '
    End Sub

    ''' <summary>
    ''' Lists the admissible states of the selected nation; with no nation, IdLiteral yields 0.
    ''' </summary>
    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        'uchBundesland_ValueDataSource
        Dim vSqlWhere As String

        vSqlWhere = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG FROM T_BUNDESLAND WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = " &
            IdLiteral(uchNationen.ValueID) & " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchBundesland, vSqlWhere)
    End Sub

    ''' <summary>
    ''' Lists the admissible districts of the selected state; with no state, IdLiteral yields 0.
    ''' </summary>
    Private Sub uchLandkreis_ValueDataSource() Handles uchLandkreis.ValueDataSource
        'uchLandkreis_ValueDataSource

        Dim vSqlWhere As String

        vSqlWhere = "SELECT T_LANDKREIS.ID,T_LANDKREIS.NUMMER,T_LANDKREIS.LANG FROM T_LANDKREIS WHERE T_LANDKREIS.UNZULASSIG=0 AND ID_T_BUNDESLAND = " &
            IdLiteral(uchBundesland.ValueID) & " ORDER BY T_LANDKREIS.LDNR "
        C_Comm.uchSQL(uchLandkreis, vSqlWhere)

    End Sub

    ''' <summary>
    ''' Double-clicking a data row starts editing, but only while Edit is enabled and visible.
    ''' </summary>
    Private Sub gvPlzOrt_DoubleClick(sender As Object, e As EventArgs) Handles gvPlzOrt.DoubleClick
        'gvPlzOrt_DoubleClick
        'sender auf Child (Child-Control holen)
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            ' sender is implicitly cast to GridView.
            Dim childView As GridView = sender
            'Aktuelle Zeile bestimmen (GridView)
            Dim hitInfo As GridHitInfo = childView.CalcHitInfo(CType(childView.GridControl, System.Windows.Forms.Control).PointToClient(System.Windows.Forms.Control.MousePosition))
            ' A hit test at the mouse position ignores double-clicks on headers or empty space.
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After loading, filtering or deleting, the controls are refreshed only when a data row is
    ''' focused. sender is accessed late-bound.
    ''' </summary>
    Private Sub gvPlzOrt_RowCountChanged(sender As Object, e As EventArgs) Handles gvPlzOrt.RowCountChanged
        'anstatt gvPlzOrt_FocusedRowChanged bei jeder Zeile -> wegen Performance
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvPlzOrt_FocusedRowChanged(gvPlzOrt, Nothing)
    End Sub
End Class
