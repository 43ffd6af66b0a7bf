' Connects the article catalogue search form to its view model through the DevExpress MVVM fluent
' API and sets up the result grid's columns. InitializeBindings binds the group checklist and the
' grid to view-model collections, turns keys, clicks and selection changes into commands, and
' hooks the ribbon buttons to commands. Grid selection is synchronized both ways through
' GetSelection and SetSelection. SetGridColumns gives captions from a localized string collection
' and hides every column it does not recognize.
Imports System.Collections.ObjectModel
Imports DevExpress.XtraEditors.Controls
Imports MidetorLocCore

Partial Public Class F_WarenKatalog_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeBindings()

        Dim fluent = Me.mvvmContext.OfType(Of WarenKatalog_SuchenViewModel)()
        ' The instance is kept in a field so the ClearFilters handler can be attached at the end
        ' of this method.
        Me.viewModel = Me.mvvmContext.GetViewModel(Of WarenKatalog_SuchenViewModel)


        fluent.SetBinding(Me.clbcWarenGr, Function(cl) cl.DataSource, Function(vm) vm.DataWarenGrItems)
        ' Every check or uncheck in the group list runs RefreshData on the view model.
        fluent.WithEvent(Of DevExpress.XtraEditors.Controls.ItemCheckEventArgs)(Me.clbcWarenGr, "ItemCheck").EventToCommand(Sub(x) x.RefreshData())

        fluent.SetBinding(Me.gcWaren, Function(gc) gc.DataSource, Function(vm) vm.DataItems)
        fluent.WithKey(gcWaren, Keys.Enter).KeyToCommand(Sub(x) x.OnPressEnter())
        ' Two-way binding: on SelectionChanged the list from GetSelection is written to
        ' SelectedItems, and when the view model changes SelectedItems, SetSelection applies it
        ' back to the view.
        fluent.WithEvent(Of DevExpress.XtraGrid.Views.Base.ColumnView, DevExpress.Data.SelectionChangedEventArgs)(Me.gvWaren, NameOf(DevExpress.XtraGrid.Views.Grid.GridView.SelectionChanged)).SetBinding(Function(vm) vm.SelectedItems, Function(e) Me.GetSelection(), Sub(gv, selItems) Me.SetSelection(gv, selItems))

        ' The click runs AuswahlData only when mvvmContext_CanReturnData returns True for that
        ' click.
        fluent.WithEvent(Of DevExpress.XtraGrid.Views.Grid.RowClickEventArgs)(Me.gvWaren, "RowClick").EventToCommand(Sub(x) x.AuswahlData, AddressOf mvvmContext_CanReturnData)

        'Hier können die Medhoden zugewiesen werden andere Commands kommen aus dem ViewModel
        fluent.BindCommand(Me.bbiFullTextSearch, Sub(x) x.FulltexSearch())
        ' ClerGridFilter runs after each FulltexSearch, so leftover column filters do not hide the
        ' new results.
        fluent.WithCommand(Sub(x) x.FulltexSearch()).After(AddressOf Me.ClerGridFilter)
        fluent.BindCommand(Me.bbiGridFilterClear, Sub(x) x.ClearFilter())
        fluent.BindCommand(Me.bbiAuswahl, Sub(x) x.AuswahlData)
        fluent.BindCommand(Me.bbiClose, Sub(x) x.CloseForm)
        fluent.BindCommand(Me.bbiNeu, Sub(x) x.CreateData)
        fluent.BindCommand(Me.bbiBearbeiten, Sub(x) x.EditData())
        ' Lets the view model clear the grid filters through its ClearFilters event, not only
        ' through a command.
        AddHandler viewModel.ClearFilters, AddressOf Me.ClerGridFilter
    End Sub

    ''' <summary>
    ''' A double click on a data row returns the data; single clicks only select.
    ''' </summary>
    Private Function mvvmContext_CanReturnData(e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) As Boolean
        ' Clicks = 2 on row handle 0 gives True; Clicks = 1 gives False; negative handles, such as
        ' group rows, give False.
        Return e.Clicks = 2 AndAlso e.RowHandle >= 0
    End Function

    Private Sub SetSelection(ByVal gv As DevExpress.XtraGrid.Views.Base.ColumnView, ByVal selItems As IList(Of WarenKatalogItemSuchen))
        ' Batching between BeginSelection and EndSelection raises SelectionChanged once instead of
        ' once per row.
        gv.BeginSelection()
        gv.ClearSelection()
        ' A Nothing list is treated as empty, so the selection is only cleared.
        For Each item As WarenKatalogItemSuchen In If(selItems, Enumerable.Empty(Of WarenKatalogItemSuchen)())
            gv.SelectRow(gv.FindRow(item))
        Next
        gv.EndSelection()
    End Sub

    Private Function GetSelection() As IList(Of WarenKatalogItemSuchen)
        ' TryCast turns a selected row that is not a WarenKatalogItemSuchen into Nothing instead
        ' of throwing.
        Return gvWaren.GetSelectedRows.Select(Of WarenKatalogItemSuchen)(Function(h) TryCast(gvWaren.GetRow(h), WarenKatalogItemSuchen)).ToList()
    End Function

    Private Sub SetGridColumns()
        ' Each caption key read below must be in this list, because captions are looked up only in
        ' the loaded collection.
        Dim clStr As Collection = C_Loc.LoadColString(2, "165, 262, 265, 413, 680, 681, 682, 683, 684, 685, 686, 687, 688, 689, 690, 691, 692, 693, 695, 721, 723, 726, 734, 735, 756, 757, 758, 759, 760, 2806, 2808, 2807", "")

        With gvWaren
            Dim sFieldName As String
            For i = 0 To .Columns.Count - 1

                sFieldName = .Columns(i).FieldName

                ' Cases with two field names give the same caption whichever name the data source
                ' uses.
                Select Case sFieldName
                    ' ID keeps a caption but is hidden and cannot be moved.
                    Case "ID"
                        .Columns(i).Caption = clStr("262")
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                    Case "NUMMER"
                        .Columns(i).Caption = clStr("680")
                    Case "KURZ"
                        .Columns(i).Caption = clStr("695")
                    Case "WAREN_GR_NUMER", "WAREN_GR_NR"
                        ' Joins two localized strings with a space to form the caption.
                        .Columns(i).Caption = clStr("681") & " " & clStr("721")
                    Case "T_WAREN_GR_LANG", "WAREN_GR_LANG"
                        .Columns(i).Caption = clStr("681")
                    Case "LANG"
                        .Columns(i).Caption = clStr("682")
                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = clStr("683")
                    Case "T_ME_KURZ", "EINHEIT_KURZ"
                        .Columns(i).Caption = clStr("723")
                    Case "T_MWST_KURZ", "MWST_KURZ"
                        .Columns(i).Caption = clStr("726")
                    Case "EINHPREIS"
                        .Columns(i).Caption = clStr("685")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = clStr("684")
                    Case "LDNR"
                        .Columns(i).Caption = clStr("265")
                    Case "UNZULASSIG"
                        .Columns(i).Caption = clStr("165")
                    Case "FAKTURA"
                        .Columns(i).Caption = clStr("693")
                    Case "ACL_KURZ"
                        .Columns(i).Caption = clStr("413")
                    Case "FREITEXT1"
                        .Columns(i).Caption = clStr("686")
                    Case "FREITEXT2"
                        .Columns(i).Caption = clStr("687")
                    Case "FREITEXT3"
                        .Columns(i).Caption = clStr("688")
                    Case "FREITEXT4"
                        .Columns(i).Caption = clStr("689")
                    Case "FREITEXT5"
                        .Columns(i).Caption = clStr("690")
                    Case "FREINUM1"
                        .Columns(i).Caption = clStr("691")
                    Case "FREINUM2"
                        .Columns(i).Caption = clStr("692")
                    Case "WO_KURZ", "QUASATOR_KURZ"
                        .Columns(i).Caption = clStr("2806")
                    Case "WO_LANG", "QUASATOR_LANG"
                        .Columns(i).Caption = clStr("2807")
                    Case Else
                        ' Unknown fields are hidden and also left out of the customization form,
                        ' so the user cannot show them again.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvWaren.ClearGrouping()
        gcWaren.ForceInitialize()
        ' The focused cell is not highlighted, so a selected row looks the same in every cell.
        gvWaren.OptionsSelection.EnableAppearanceFocusedCell = False

    End Sub
End Class
