' Shows a modal grid of a C_WidgetView's document settings, where the user can switch each
' document's visibility on or off and reset the configuration. Run stores the widget view, loads
' the form strings, fills the grid through RefreshData and shows the dialog. It returns True only
' when the dialog is closed through the save button. A document counts as hidden when its RowIndex
' is -1, and the grid's checkbox edits write that state straight into the settings returned by
' clWV.
Imports LanviVo.C_Position
Imports MidetorLocCore.C_Loc
Imports JalviVia.C_GridDX
Imports System.ComponentModel

Public Class F_WidgetView_Document
    Private clWV As C_WidgetView
    ''' <summary>
    ''' When False, ShowingEditor cancels every cell editor, so no visibility can be toggled.
    ''' </summary>
    Private _AllowRemoveDocument As Boolean = True
    ''' <summary>
    ''' Result of Run, set True only by the save handler.
    ''' </summary>
    Private bolRun As Boolean

    Private wv As DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AllowRemoveDocument As Boolean
        Set(value As Boolean)
            _AllowRemoveDocument = value
        End Set
    End Property
    Public Overloads Function Run(_clWV As C_WidgetView) As Boolean
        clWV = _clWV
        LoadFormStrings(Me, True)
        Dim cl = New CalneRio.C_FormAction(Me)
        cl.InitCustomActionMenu()
        RefreshData()
        ' Reset right before ShowDialog so that closing by any other route returns False.
        bolRun = False
        Me.ShowDialog()
        Return bolRun
    End Function

    Private Sub RefreshData()
        Dim dtDocs As New DataTable
        dtDocs.Columns.Add("DOC_NAME")
        dtDocs.Columns.Add("DOC_VISIBLE", GetType(Boolean))
        dtDocs.Columns.Add("DOC_CAPTION")
        For i = 0 To clWV.getSettings.Count - 1
            Dim rowData = dtDocs.NewRow
            rowData("DOC_NAME") = clWV.getSettings(i).Name
            ' For example, RowIndex 0 gives True and RowIndex -1 gives False.
            rowData("DOC_VISIBLE") = Not (clWV.getSettings(i).Document.RowIndex = -1)
            rowData("DOC_CAPTION") = clWV.getSettings(i).Caption
            dtDocs.Rows.Add(rowData)
        Next
        gcDoc.DataSource = dtDocs
        With gvDoc
            For intColumn As Integer = 0 To .Columns.Count - 1
                ' DOC_NAME stays hidden but is read back in CellValueChanging to look up the
                ' matching settings.
                Select Case .Columns(intColumn).FieldName
                    Case "DOC_VISIBLE"
                        .Columns(intColumn).Caption = "Visible$"
                    Case "DOC_CAPTION"
                        .Columns(intColumn).Caption = "Name$"
                        ColumnDisabled(.Columns(intColumn))
                    Case Else
                        .Columns(intColumn).Visible = False
                        .Columns(intColumn).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvDoc.ClearGrouping()
        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        gvDoc.BestFitColumns()
    End Sub
    Private Sub F_Rech_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, whether saved or not.
        SaveFormDX(Me)
    End Sub
    Private Sub bbiResetDXconfig_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiResetconfig.ItemClick
        clWV.ResetSettings()
        ' Rebuilds the grid so the checkboxes match the reset settings.
        RefreshData()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernConf.ItemClick
        bolRun = True
        Close()
    End Sub
    Private Sub gvDoc_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvDoc.CellValueChanging
        If e.Column.FieldName = "DOC_VISIBLE" Then
            Dim VALchecked As Boolean = CBool(e.Value)
            Dim Name As String = gvDoc.GetRowCellValue(e.RowHandle, "DOC_NAME").ToString
            Dim set1 As C_WidgetView.DocumentSettings = clWV.getDocumentByName(Name)
            ' For a floating document the opposite of the new value is written into the cell, and
            ' the settings are left unchanged.
            If set1.Document.IsFloating Then
                gvDoc.SetRowCellValue(e.RowHandle, e.Column, Not VALchecked)
            Else
                gvDoc.SetRowCellValue(e.RowHandle, e.Column, VALchecked)
                If VALchecked Then
                    ' Checking restores the document through its own ResetSettings, while
                    ' unchecking sets RowIndex to -1, which RefreshData reads as hidden.
                    set1.ResetSettings(clWV.WView)
                Else
                    set1.Document.RowIndex = -1
                End If
            End If
        End If
    End Sub

    Private Sub gvDoc_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvDoc.ShowingEditor
        e.Cancel = Not _AllowRemoveDocument
    End Sub
End Class
