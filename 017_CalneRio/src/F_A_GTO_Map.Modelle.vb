' Manages saved column models for the map form's data grid. The ribbon button sends the grid's
' full current layout to a models dialog and then re-initialises the model list. Picking a model
' stores its caption, tag and ID on bsiModel_Spalten, rebuilds the grid while keeping the selected
' row, and applies that model's layout. If a model can't be loaded, the grid falls back to a plain
' reset layout.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Util 'Bei Members.Assign
Imports DevExpress.Utils 'Bei "OptionsLayout.FullLayout"
Imports ObraBex.Common_Control
Imports ObraBex.Mandant
Imports LanreTo
Imports LanreTo.Common
Imports LanreTo.Common._Tools
Imports LanreTo.Common.Ribbon_Controls
Imports GalleZa.GEO_COMMON
Imports GalleZa.Location
Imports LanreTo.DatabaseModels
Imports ZenroRa.Map_Configs
Imports ZenroRa

Partial Public Class F_A_GTO_Map
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Fields"

#End Region

#Region "Standard-Button Model_Spalten"

' Hier einsteigen + nicht RaiseEvents Click
' ------------------------------------------
Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
  ' A non-numeric Name means no model is chosen, so model 0 is used.
  Dim ID_MODEL As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)

  Dim intMODEL_OLD As Integer = ID_MODEL

  Dim MS As IO.Stream = New IO.MemoryStream()
  ' The full layout (columns, sorting, filters, grouping) is passed so the dialog sees the grid's
  ' current state.
  gcData.MainView.SaveLayoutToStream(MS, OptionsLayoutBase.FullLayout)

  Dim formname As String = Me.Name & "_" & TableName
  Dim frm As New F_ModelsDX()
  frm.Run(formname, "", ID_MODEL, MS)
  frm.Dispose()

  ' hier nach dem Dispose
  InitModelle_Spalten(intMODEL_OLD, ID_MODEL)
End Sub

Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
  ' With no event args, sender itself carries the Item to take the model from.
  If e Is Nothing Then
    bsiModel_Spalten.Caption = sender.Item.Caption
    bsiModel_Spalten.Tag = sender.Item.Tag
    bsiModel_Spalten.Name = sender.Item.Name
  Else
    bsiModel_Spalten.Caption = e.Item.Caption
    bsiModel_Spalten.Tag = e.Item.Tag
    bsiModel_Spalten.Name = e.Item.Name
  End If
  ' While bolRun is set, only the model item is updated and nothing is reloaded.
  If bolRun Then Exit Sub

  Dim LastID As Integer = 0
  If gcData.Visible Then
    With gvData
      ' Group rows have negative handles, so the ID comes from the first selected data row, or
      ' stays 0.
      For i As Integer = 0 To .SelectedRowsCount - 1
        If .GetSelectedRows()(i) >= 0 Then
          LastID = .GetDataRow(.GetSelectedRows()(i)).Item("ID")
          Exit For
        End If
      Next
    End With
  End If
  ' Columns are cleared so that RefreshGrid rebuilds them before loaddx applies the model.
  gvData.Columns.Clear()
  RefreshGrid(LastID)
  loaddx(bsiModel_Spalten.Name)
End Sub

Private Sub loaddx(ID_MODEL As Integer, Optional bolAllowReset As Boolean = True)
  Try
    Dim objC As New C_DxModel
    ' The grid is reset only when loading fails and a reset is allowed; otherwise captions are
    ' applied to each column.
    If Not objC.GridModelLoad(gcData, ID_MODEL) And bolAllowReset Then
      Me.loaddxNull(gcData)
    Else
      With CType(gcData.MainView, GridView)
        For i As Integer = .Columns.Count - 1 To 0 Step -1
          ColumnGridCaption(.Columns(i))
        Next
      End With
    End If
  Catch Excep As Exception
    ' Any exception resets the grid, even when bolAllowReset is False.
    Me.loaddxNull(gcData)
  End Try
End Sub

Private Sub loaddxNull(ByRef gc As DevExpress.XtraGrid.GridControl)
  With CType(gc.MainView, GridView)
    .ClearGrouping()
    .ClearColumnsFilter()
    .ClearSorting()
    .ClearSelection()
    .ClearColumnErrors()
    .ClearDocument()
    .GroupSummary.Clear()
    For i As Integer = 0 To .Columns.Count - 1
      .Columns(i).Summary.Clear()
      .Columns(i).BestFit()
      ' The result of ColumnGridCaption decides whether a column shows; hidden columns are also
      ' locked in place.
      If ColumnGridCaption(.Columns(i)) Then
        .Columns(i).Visible = True
      Else
        .Columns(i).Visible = False
        .Columns(i).OptionsColumn.AllowMove = False
      End If
    Next
    ' Auto width is off so the BestFit widths are kept.
    .OptionsView.ColumnAutoWidth = False
  End With
End Sub

#End Region

End Class
