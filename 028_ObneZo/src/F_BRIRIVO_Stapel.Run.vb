' Lets the user view and edit the stack rows (width, height, length) stored in LIEFERSCHEIN_STAPEL
' for the single header IdKopf. Run prepares the form, loads the grid through RefreshGrid, shows
' it modally and returns bolChange. The form switches between view and edit mode through
' EnableButtons. The enabled state of bbiClose and bbiSpeichern then acts as the mode flag that
' FormClosing and save-and-close read. Saving writes all grid rows back in one MERGE, renumbers
' NUMMER, reloads the grid and returns to view mode; cancelling only reloads.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports CalneRio
Imports JaldeRio

Imports System.Threading

Partial Public Class F_BRIRIVO_Stapel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcMantel As DevExpress.XtraBars.BarAndDockingController

    'Gridspalten des Formulares

#Region " Form Aufruf "

    'Rückgabewerte: bolChange = True wenn änderungen durchgeführt wurden

    Public Function Run(pReadOnly As Boolean, pIdKopf As Integer) As Boolean

        ' The culture is set before any strings or grid editors are created, so captions and
        ' number formatting follow C_Sprache.Language. This also decides whether cell values later
        ' print with a decimal comma, which the save step converts.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(C_Sprache.Language)
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(C_Sprache.Language)
        bolReadOnly = pReadOnly
        IdKopf = pIdKopf
        C_Loc.LoadFormStrings(Me)
        ' RefreshGrid looks up column captions by these keys, so this lookup must be loaded before
        ' RefreshGrid(0) runs.
        ColString = C_Loc.LoadColString(0, "11,2698,4981,4983,4984,4985,910")

        Call New C_FormAction(Me).InitCustomActionMenu()

        ' The grid is bound first because EnableButtons sets options on the ID column, which only
        ' exists once the data source is set.
        RefreshGrid(0)
        EnableButtons(True)


        ' BestFitColumns is only a fallback for when no stored form layout could be loaded.
        If Not C_Position.LoadFormDX(Me) Then
            gvStapel.BestFitColumns()
        End If


        ' ShowDialog blocks until the form closes, so bolChange already holds the result of any
        ' save or delete made meanwhile.
        Me.ShowDialog()
        Run = bolChange
    End Function

#End Region

    ''' <summary>
    ''' pValue True means view mode and False means edit mode. Edit and delete need view mode and a
    ''' form that is not read-only. Save, save-and-close and cancel are available only in edit mode,
    ''' and close only in view mode. Grid editing and the new-item row at the bottom follow the save
    ''' button.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue
        bbiClose.Enabled = pValue

        gvStapel.OptionsBehavior.Editable = bbiSpeichern.Enabled
        gvStapel.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
        If gvStapel.Columns("ID") IsNot Nothing Then
            With gvStapel.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
            End With
        End If
    End Sub
    ''' <summary>
    ''' Adds up the MENGE values of real data rows; rows for which GetDataRow returns Nothing are
    ''' skipped, and empty cells count as 0. For example, 1.0*0.5*2.0 = 1.0 and 1.2*1.0*1.5 = 1.8
    ''' give 2.8.
    ''' </summary>
    Public Function getMengeRM() As Decimal
        getMengeRM = 0
        For i As Integer = 0 To gvStapel.RowCount - 1
            Dim intRowHandle = gvStapel.GetRowHandle(i)
            If gvStapel.GetDataRow(intRowHandle) IsNot Nothing Then

                getMengeRM += If(gvStapel.GetRowCellValue(intRowHandle, "MENGE").ToString = "", 0, c_format.to_decimal(gvStapel.GetRowCellValue(intRowHandle, "MENGE").ToString, 2))


            End If
        Next
    End Function
    ''' <summary>
    ''' Reloads every stack row of IdKopf from the database, aliasing NUMMER as NR, and then
    ''' configures the columns.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        Dim strSQL As String = "SELECT LS.ID, LS.ID_LIEFERSCHEIN , LS.NUMMER NR , LS.BREITE , LS.HOHE , LS.LANGE  " &
                               "FROM LIEFERSCHEIN_STAPEL LS " &
                               "WHERE LS.ID_LIEFERSCHEIN = " & IdKopf

        gcStapel.DataSource = C_Data.Table(strSQL)

        ' MENGE is an unbound column computed by the grid, for example 1.2*1.0*1.5 = 1.8. The
        ' check keeps repeated refreshes from adding it twice.
        If gvStapel.Columns("MENGE") Is Nothing Then
            Dim newcolumn As New GridColumn With {.Caption = "Rm$", .FieldName = "MENGE", .UnboundDataType = GetType(Double), .UnboundExpression = "[BREITE]*[HOHE]*[LANGE]", .VisibleIndex = 4, .Visible = True}
            gvStapel.Columns.Add(newcolumn)

        End If
        With gvStapel
            ' Every column gets a caption and editor by field name; any other field, such as
            ' ID_LIEFERSCHEIN, is hidden and left out of the customization form.
            For col = 0 To .Columns.Count - 1
                Select Case .Columns(col).FieldName
                    Case "ID"
                        .Columns(col).Caption = ColString.Item("11")
                        ' The ID cell hosts the delete button wired to ButtonDeleteClick.
                        .Columns(col).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteClick)
                        .Columns(col).OptionsColumn.AllowFocus = False
                        .Columns(col).OptionsColumn.TabStop = False
                    Case "NR"
                        .Columns(col).Caption = ColString.Item("4981")
                        C_GridDX.ColumnReadOnly(.Columns(col))
                        .Columns(col).OptionsColumn.AllowSort = DefaultBoolean.False
                        ' The sort order is fixed ascending by number and users cannot change it.
                        .Columns(col).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                    Case "BREITE"
                        .Columns(col).Caption = ColString.Item("4983")
                        .Columns(col).ColumnEdit = C_GridDX.FormatColNum("#.0")

                    Case "HOHE"
                        .Columns(col).Caption = ColString.Item("4984")
                        .Columns(col).ColumnEdit = C_GridDX.FormatColNum("#.0")

                    Case "LANGE"
                        .Columns(col).Caption = ColString.Item("4985")
                        ' The number of decimals comes from the LAENGE_DEC setting; for example, 3
                        ' gives the mask "#.000".
                        .Columns(col).ColumnEdit = C_GridDX.FormatColNum("#." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))

                    Case "MENGE"
                        .Columns(col).Caption = ColString.Item("910")
                        .Columns(col).ColumnEdit = C_GridDX.FormatColNum("###.00")
                        C_GridDX.ColumnReadOnly(.Columns(col))
                        .Columns(col).SummaryItem.DisplayFormat = "Gesamt {0:n2}"
                        .Columns(col).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

                    Case Else
                        .Columns(col).Visible = False
                        .Columns(col).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Works only while the grid is editable. A negative focused handle is the new-item row still
    ''' being typed, so its input is discarded instead of deleting a row. Deleting removes the row
    ''' only from the grid; the MERGE on save then deletes it from the table.
    ''' </summary>
    Private Function ButtonDeleteClick()
        If gvStapel.OptionsBehavior.Editable Then
            If gvStapel.FocusedRowHandle < 0 Then
                gvStapel.CloseEditor()
                gvStapel.CancelUpdateCurrentRow()
                Return True
            Else
                gvStapel.DeleteRow(gvStapel.FocusedRowHandle)
                Return True
            End If
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' A disabled close button means the form is in edit mode, so unsaved input is possible.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Bei Formularschließen sicherstellen, dass alle Einstellungen und Eingaben ggf. gespeichert sind
        If bbiClose.Enabled = False Then
            ' Änderungen oder Eingaben wurden vorgenommen. Eine Meldung ausgeben und nachfragen
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    If bbiSpeichern.Enabled Then
                        bbiSpeichern.PerformClick()
                        ' The save handler ends with EnableButtons(True); if the save button is
                        ' still enabled, that point was not reached.
                        If bbiSpeichern.Enabled Then
                            ' Speichern hat nicht geklappt. Daher Abbrechen des Schließvorganges
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The layout is stored only when closing actually proceeds.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' CloseEditor commits the cell being edited so that its value is included in the save.
        gvStapel.CloseEditor()


        ' With no data rows left, all rows of IdKopf are deleted directly.
        If gvStapel.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM LIEFERSCHEIN_STAPEL WHERE ID_LIEFERSCHEIN = " & IdKopf)
        Else
            Dim strValues As New List(Of String)
            For i As Integer = 0 To gvStapel.RowCount - 1
                Dim intRowHandle = gvStapel.GetRowHandle(i)
                If gvStapel.GetDataRow(intRowHandle) IsNot Nothing AndAlso ValidDataRow(intRowHandle) Then
                    ' A "0" is put before the ID, so a new row with an empty ID becomes 0 and
                    ' never matches an existing row, while "17" becomes 017, that is 17. Commas
                    ' are turned into dots so culture-formatted decimals are valid SQL, for
                    ' example 1,5 becomes 1.5; empty cells become NULL.
                    strValues.Add("SELECT 0" & gvStapel.GetRowCellValue(intRowHandle, "ID").ToString & " ID," & IdKopf &
                                  " ID_KOPF," & If(gvStapel.GetRowCellValue(intRowHandle, "NR").ToString = "", "NULL", Replace(gvStapel.GetRowCellValue(intRowHandle, "NR").ToString, ",", ".")) & " NUMMER," &
                                 If(gvStapel.GetRowCellValue(intRowHandle, "BREITE").ToString = "", "NULL", Replace(gvStapel.GetRowCellValue(intRowHandle, "BREITE").ToString, ",", ".")) & " BREITE," &
                                 If(gvStapel.GetRowCellValue(intRowHandle, "HOHE").ToString = "", "NULL", Replace(gvStapel.GetRowCellValue(intRowHandle, "HOHE").ToString, ",", ".")) & " HOHE," &
                                 If(gvStapel.GetRowCellValue(intRowHandle, "LANGE").ToString = "", "NULL", Replace(gvStapel.GetRowCellValue(intRowHandle, "LANGE").ToString, ",", ".")) & " LANGE")

                End If
            Next
            ' If every row fails ValidDataRow, no MERGE runs.
            If strValues.Count > 0 Then
                Dim strSelect As String = String.Join(" UNION ALL ", strValues.ToList)

                ' The CTE limits the target to rows of IdKopf, so NOT MATCHED BY Source deletes
                ' only this header's rows. This includes existing rows that were left out because
                ' they failed ValidDataRow. Inserts leave out ID, so the database assigns it.
                C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID, ID_LIEFERSCHEIN ID_KOPF ,NUMMER, BREITE, HOHE,LANGE  FROM" &
                                  " LIEFERSCHEIN_STAPEL WHERE ID_LIEFERSCHEIN=0" & IdKopf & " ) " &
                                  " MERGE T AS target" &
                                  " USING ( " & strSelect & " ) AS Source " &
                                  "  ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
                                  " WHEN NOT MATCHED BY target THEN " &
                                  " INSERT ( ID_KOPF ,NUMMER,BREITE, HOHE,LANGE )" &
                                  " VALUES ( ID_KOPF, NUMMER, BREITE, HOHE,LANGE  ) " &
                                  " WHEN MATCHED  THEN " &
                                  " UPDATE SET target.BREITE = Source.BREITE , target.NUMMER = Source.NUMMER , target.HOHE = Source.HOHE , target.LANGE = Source.LANGE " &
                                  " WHEN NOT MATCHED BY Source " &
                                  " THEN  " &
                                  "  DELETE; ")
            End If
        End If
        '-- ausrechnen der Rowpos 
        Dim strSQL As String = "UPDATE  LIEFERSCHEIN_STAPEL " &
                               " SET  NUMMER= A.ROWNUM " &
                               " FROM LIEFERSCHEIN_STAPEL W " &
                               " INNER JOIN ( SELECT row_number() OVER ( ORDER BY LW.ID, LW.NUMMER  ) AS ROWNUM, LW.ID" &
                               vbTab & "FROM LIEFERSCHEIN_STAPEL LW" &
                               vbTab & "WHERE LW.ID_LIEFERSCHEIN = 0" & IdKopf & ") A ON W.ID = a.ID " &
                               "  WHERE W.ID_LIEFERSCHEIN =0" & IdKopf

        ' Renumbers NUMMER as 1..n in ID order, closing gaps left by deletes; IDs 5, 9 and 12 get
        ' 1, 2 and 3.
        C_Data.ExecuteSQL(strSQL)
        RefreshGrid(0)
        EnableButtons(True)
        ' Reaching this point marks the dialog result as changed.
        bolChange = True
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancelling discards grid edits by reloading the stored rows.
        EnableButtons(True)
        RefreshGrid(0)

    End Sub

    ''' <summary>
    ''' Available only in view mode, so the Close call does not trigger the unsaved-changes prompt.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            C_Data.Table("DELETE FROM LIEFERSCHEIN_STAPEL WHERE ID_LIEFERSCHEIN = " & IdKopf)

            RefreshGrid(0)
            bolChange = True
            Me.Close()
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick

        bbiSpeichern.PerformClick()
        ' The edit button is enabled again only after a successful save, so a failed save keeps
        ' the form open.
        If bbiBearbeiten.Enabled Then bbiClose.PerformClick()

    End Sub
    ''' <summary>
    ''' Suppresses the grid's own error dialog and leaves the invalid row focused for correction.
    ''' </summary>
    Private Sub gvStapel_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvStapel.InvalidRowException
        ' siehe bemerkung: https://docs.devexpress.com/WinForms/6029/common-features/data-validation/validating-grid-editors
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub gvStapel_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvStapel.ValidateRow
        ' The same ValidDataRow check decides which rows the save includes.
        e.Valid = ValidDataRow(e.RowHandle)
    End Sub
End Class
