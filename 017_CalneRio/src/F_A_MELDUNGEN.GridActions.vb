' These handlers run an editing grid of message texts in several languages. A radio group picks
' the language set. Edit limits text length and switches the buttons. Save writes every grid row
' back to the database. Cancel or a language change rebuilds the grid. Save picks the table by
' language: the base table for ALL, DE, FR and GB, and one of two secondary tables for the other
' groups. For those it first inserts a linking row when the row's ID differs from the secondary ID
' column. Closing while Save is enabled asks whether to save, discard or stay open. The export and
' print buttons hand the grid to shared helpers.
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_MELDUNGEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each row of the bound DataTable gets its own statement, whether or not it changed. So saving
    ''' N rows sends N UPDATEs, plus an INSERT for each row that lacks a secondary record.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim dtDat As DataTable
        Dim i As Integer

        ' These two calls push the value still being typed into the data row. Without them, the
        ' last edited cell would not reach the DataTable and would not be saved.
        gvMeldungen.CloseEditor()
        gvMeldungen.UpdateCurrentRow()
        dtDat = CType(gcMeldungen.DataSource, DataTable)

        WaitCursor.Show(Me)

        ' A value outside the three groups writes nothing, but the grid is still refreshed
        ' afterwards.
        Select Case rgCountry.EditValue

            Case "ALL", "DE", "FR", "GB"

                For i = 0 To dtDat.Rows.Count - 1
                    Dim Sql As String = ""
                    Sql += "UPDATE MELDUNGEN SET "
                    ' An empty text becomes NULL. Any other text becomes an N-prefixed Unicode
                    ' literal with single quotes doubled. For example, O'Neil is written as
                    ' N'O''Neil'.
                    Sql += "TEXT =" + CStr(IIf(dtDat.Rows(i)("TEXT").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_GB =" + CStr(IIf(dtDat.Rows(i)("TEXT_GB").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_GB").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_FR =" + CStr(IIf(dtDat.Rows(i)("TEXT_FR").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_FR").ToString, "'", "''") + "'"))
                    ' ID is concatenated without quotes, so it must hold a numeric value.
                    Sql += " WHERE ID = " + CStr(dtDat.Rows(i)("ID"))
                    C_Data.ExecuteSQL(Sql)
                Next

            Case "NL", "IT", "PL", "CZ", "SK", "RO"
                For i = 0 To dtDat.Rows.Count - 1
                    Dim Sql As String = ""

                    ' A missing secondary record reads as an empty string, because DBNull.ToString
                    ' gives "". So ID 42 against "" counts as different. A row is then inserted
                    ' with both ID and ID_MELDUNGEN set to 42, which gives the following UPDATE a
                    ' row to change.
                    If dtDat.Rows(i)("ID").ToString <> dtDat.Rows(i)("ID_MELDUNGEN_II").ToString Then
                        Sql += "INSERT INTO MELDUNGEN_II (ID,ID_MELDUNGEN) VALUES ("
                        Sql += CStr(dtDat.Rows(i)("ID")) + ","
                        Sql += CStr(dtDat.Rows(i)("ID"))
                        Sql += ")"
                        C_Data.ExecuteSQL(Sql)
                    End If

                    ' Sql is reassigned here, not appended to, so the INSERT text never becomes
                    ' part of the UPDATE.
                    Sql = "UPDATE MELDUNGEN_II SET "
                    Sql += "TEXT_NL =" + CStr(IIf(dtDat.Rows(i)("TEXT_NL").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_NL").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_IT =" + CStr(IIf(dtDat.Rows(i)("TEXT_IT").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_IT").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_PL =" + CStr(IIf(dtDat.Rows(i)("TEXT_PL").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_PL").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_CZ =" + CStr(IIf(dtDat.Rows(i)("TEXT_CZ").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_CZ").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_SK =" + CStr(IIf(dtDat.Rows(i)("TEXT_SK").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_SK").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_RO =" + CStr(IIf(dtDat.Rows(i)("TEXT_RO").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_RO").ToString, "'", "''") + "'"))
                    Sql += " WHERE ID = " + CStr(dtDat.Rows(i)("ID"))
                    C_Data.ExecuteSQL(Sql)
                Next
            Case "BG", "SI", "HR", "RS", "BA", "MK"
                For i = 0 To dtDat.Rows.Count - 1
                    Dim Sql As String = ""

                    ' This follows the same insert-then-update rule as the group above, but
                    ' against MELDUNGEN_I and its ID_MELDUNGEN_I column.
                    If dtDat.Rows(i)("ID").ToString <> dtDat.Rows(i)("ID_MELDUNGEN_I").ToString Then
                        Sql += "INSERT INTO MELDUNGEN_I (ID,ID_MELDUNGEN) VALUES ("
                        Sql += CStr(dtDat.Rows(i)("ID")) + ","
                        Sql += CStr(dtDat.Rows(i)("ID"))
                        Sql += ")"
                        C_Data.ExecuteSQL(Sql)
                    End If

                    Sql = "UPDATE MELDUNGEN_I SET "
                    Sql += "TEXT_BG =" + CStr(IIf(dtDat.Rows(i)("TEXT_BG").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_BG").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_SI =" + CStr(IIf(dtDat.Rows(i)("TEXT_SI").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_SI").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_RS =" + CStr(IIf(dtDat.Rows(i)("TEXT_RS").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_RS").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_MK =" + CStr(IIf(dtDat.Rows(i)("TEXT_MK").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_MK").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_BA =" + CStr(IIf(dtDat.Rows(i)("TEXT_BA").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_BA").ToString, "'", "''") + "'")) + ","
                    Sql += "TEXT_HR =" + CStr(IIf(dtDat.Rows(i)("TEXT_HR").ToString = "", "NULL", "N'" + Replace(dtDat.Rows(i)("TEXT_HR").ToString, "'", "''") + "'"))
                    Sql += " WHERE ID = " + CStr(dtDat.Rows(i)("ID"))
                    C_Data.ExecuteSQL(Sql)
                Next

        End Select

        WaitCursor.Close()

        dtDat = Nothing


        ' The focused row's ID is read and passed to RefreshGrid. A negative handle means no data
        ' row is focused, and then 0 is passed.
        If gvMeldungen.FocusedRowHandle >= 0 Then
            RefreshGrid(CInt(gvMeldungen.GetDataRow(gvMeldungen.FocusedRowHandle)("ID").ToString))
        Else
            RefreshGrid(0)
        End If

        EnableButtons(True)


    End Sub

    ''' <summary>
    ''' The 500-character limit is applied before editing starts. It only takes effect on the
    ''' columns that exist at this moment.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        SetMaxLength()
        EnableButtons(False)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Clearing the columns also drops the editors that SetMaxLength assigned. Reloading then
        ' discards any unsaved edits in the grid.
        gvMeldungen.Columns.Clear()
        RefreshGrid(0)
        EnableButtons(True)
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Entering ID or NUMMER cancels the editor and also marks that column as not editable. Both
    ''' fields therefore stay read-only even while every other column can be edited.
    ''' </summary>
    Private Sub gvMeldungen_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvMeldungen.ShowingEditor
        Dim CurDrData As DataRow
        CurDrData = gvMeldungen.GetDataRow(gvMeldungen.FocusedRowHandle)


        Select Case gvMeldungen.FocusedColumn.FieldName

            Case "ID"
                gvMeldungen.Columns("ID").OptionsColumn.AllowEdit = False
                e.Cancel = True
            Case "NUMMER"
                gvMeldungen.Columns("NUMMER").OptionsColumn.AllowEdit = False
                e.Cancel = True
        End Select

    End Sub
    ''' <summary>
    ''' A new language set needs different columns, so the grid is cleared and reloaded just as
    ''' Cancel does.
    ''' </summary>
    Private Sub rgCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgCountry.SelectedIndexChanged

        gvMeldungen.Columns.Clear()
        RefreshGrid(0)

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' One shared text editor with MaxLength 500 serves all fifteen text columns. Each named column
    ''' must be present in the grid when this runs.
    ''' </summary>
    Private Sub SetMaxLength()

        Dim itxte As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

        itxte.MaxLength = 500

        gvMeldungen.Columns("TEXT").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_GB").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_FR").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_BG").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_SI").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_HR").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_MK").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_BA").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_RS").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_NL").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_IT").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_PL").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_CZ").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_SK").ColumnEdit = itxte
        gvMeldungen.Columns("TEXT_RO").ColumnEdit = itxte


    End Sub

    ''' <summary>
    ''' A single handler serves all seven export buttons. Passing e.Item tells the helper which
    ''' format was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToText.ItemClick
        c_grid.Export(gcMeldungen, gvMeldungen, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMeldungen, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    ''' <summary>
    ''' Closing is only questioned while Save is enabled. The form position is saved only when the
    ''' close actually goes ahead.
    ''' </summary>
    Private Sub F_A_MELDUNGEN_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save ends by calling EnableButtons(True). If Save is still enabled after the
                    ' click, the save is treated as not done and the form stays open.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()

                ' Cancel keeps the form open and leaves the unsaved edits in place.
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' Each language becomes a radio item whose value is its Name and whose caption is its Tag. ALL
    ''' is inserted at index 0 with the localized text 290 as its caption, and it is selected at the
    ''' start.
    ''' </summary>
    Private Sub FillRadioGrup()
        Dim LocColl As Collection
        LocColl = C_Loc.LoadColString(2, "287,288,289,290,1284,1285,1286,1287,1288,1289,1290,3961,4032,4033,5074", "")

        Dim MyRefLand As List(Of MyList)
        MyRefLand = C_Uni.getLanguageList()

        Dim i As Integer
        MyRefLand.Insert(0, New MyList("ALL", 0, CStr(LocColl("290")), ""))

        For i = 0 To MyRefLand.Count - 1
            rgCountry.Properties.Items.Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(MyRefLand.Item(i).Name, MyRefLand.Item(i).Tag, True, MyRefLand.Item(i).Name))
        Next
        ' Setting EditValue here can raise SelectedIndexChanged, which loads the grid for ALL.
        If MyRefLand.Count > 0 Then rgCountry.EditValue = MyRefLand.Item(0).Name

    End Sub

    ''' <summary>
    ''' A double-click acts as Edit only on a data row, and only while Edit is both enabled and
    ''' visible. The hit test ignores clicks on headers or on empty space.
    ''' </summary>
    Private Sub gvMeldungen_DoubleClick(sender As Object, e As EventArgs) Handles gvMeldungen.DoubleClick

        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then

            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' MousePosition is in screen coordinates, so it is converted to grid-control
            ' coordinates before the hit test.
            Dim pt As Point = gv.GridControl.PointToClient(Control.MousePosition)

            If gv.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving the focus while Save is disabled calls EnableButtons(True). While Save is enabled,
    ''' moving between rows leaves the buttons as they are.
    ''' </summary>
    Private Sub gvMeldungen_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMeldungen.FocusedRowChanged
        If Not bbiSpeichern.Enabled Then EnableButtons(True)
    End Sub

End Class
