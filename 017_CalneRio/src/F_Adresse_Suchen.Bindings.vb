' Connects the address search form's controls to its view model through the DevExpress MVVM
' context. InitializeBindings gets the view model and binds the category checklist and the grid to
' its collections. It also maps grid events, the Enter key and ribbon buttons to view model
' commands. Grid selection and focus are kept in step in both directions: GetSelection reads the
' grid's selected rows for the view model, and SetSelection writes the view model's list back into
' the grid.
Imports DevExpress.Data
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_Adresse_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Init MVVM"
    Private Sub InitializeBindings()
        Dim FluentMapping As MVVMContextFluentAPI(Of Adresse_SuchenViewModel)
        FluentMapping = Me.mvvmContext.OfType(Of Adresse_SuchenViewModel)()
        ' Keeps the same view model instance that the bindings below use.
        viewModel = Me.mvvmContext.GetViewModel(Of Adresse_SuchenViewModel)()

        ' Bind Kategorien ChecklistBox
        FluentMapping.SetBinding(
            Me.clbcKategorie,
            Function(cl) cl.DataSource,
            Function(vm) vm.DataAdrKatItems)

        ' Every check or uncheck of a category reloads the address list through RefreshData.
        FluentMapping.WithEvent(Of DevExpress.XtraEditors.Controls.ItemCheckEventArgs)(Me.clbcKategorie, "ItemCheck").EventToCommand(
            Sub(x) x.RefreshData())


        ' Bind Grid
        FluentMapping.SetBinding(
            Me.gcAdresse,
            Function(gc) gc.DataSource,
            Function(vm) vm.DataItems)

        ' Bind Return key for gcAdresse
        FluentMapping.WithKey(Me.gcAdresse, Keys.Enter).KeyToCommand(
            Sub(x) x.OnPressEnter())

        ' On SelectionChanged, GetSelection copies the grid's selection into SelectedItems. When
        ' SelectedItems changes in the view model, SetSelection rebuilds the grid selection.
        FluentMapping.WithEvent(Of ColumnView, SelectionChangedEventArgs)(Me.gvAdresse, "SelectionChanged").SetBinding(
          Function(vm) vm.SelectedItems,
          Function(gv) GetSelection(),
          Sub(gv, items) SetSelection(gv, items))

        ' A focused row that is not an AddressItemSuchen passes Nothing to FocusedItem. The
        ' reverse direction finds the item's row handle and focuses it.
        FluentMapping.WithEvent(Of GridView, FocusedRowObjectChangedEventArgs)(gvAdresse, "FocusedRowObjectChanged").SetBinding(Of AddressItemSuchen)(
            Function(x) x.FocusedItem,
            Function(args) TryCast(args.Row, AddressItemSuchen),
            Sub(gv, item) gv.FocusedRowHandle = gv.FindRow(CType(item, AddressItemSuchen)))


        'ActionButtonGroup
        FluentMapping.WithEvent(Of RowClickEventArgs)(Me.gvAdresse, "RowClick").EventToCommand(Sub(x) x.AuswahlData(), Function(p) p.Clicks = 2)

        FluentMapping.BindCommand(Me.bbiFullTextSearch, Sub(x) x.FulltexSearch())
        ' Runs after each execution of FulltexSearch, so the ribbon collapses once a search
        ' completes.
        FluentMapping.WithCommand(Sub(x) x.FulltexSearch()).After(Sub() frmCollapseRibbon())

        FluentMapping.BindCommand(Me.bbiAuswahl, Sub(x) x.AuswahlData())
        FluentMapping.BindCommand(Me.bbiAuswahlOhne, Sub(x) x.AuswahlNoData())
        FluentMapping.BindCommand(Me.bbiAktualisieren, Sub(x) x.RefreshData())

        FluentMapping.BindCommand(Me.bbiClose, Sub(x) x.CloseForm())
        ' Close and cancel both run the same CloseForm command.
        FluentMapping.BindCommand(Me.bbiAbbrechenWizz, Sub(x) x.CloseForm())

        FluentMapping.BindCommand(Me.bbiNeu, Sub(x) x.CreateData())
        FluentMapping.BindCommand(Me.bbiBearbeiten, Sub(x) x.EditData())

    End Sub

    Private Sub SetSelection(gv As ColumnView, selItems As IList(Of AddressItemSuchen))
        Dim sel As IEnumerable(Of AddressItemSuchen)
        ' Batches the clear and re-select, so the grid reports one selection change at
        ' EndSelection instead of one for each row.
        gv.BeginSelection()
        gv.ClearSelection()
        ' A Nothing list from the view model leaves the grid with no selection.
        sel = If(selItems, Enumerable.Empty(Of AddressItemSuchen))
        For Each it As AddressItemSuchen In sel
            gv.SelectRow(gv.FindRow(it))
        Next
        gv.EndSelection()
    End Sub

    Private Function GetSelection() As IList(Of AddressItemSuchen)
        ' Turns selected row handles into row objects. Rows that are not AddressItemSuchen become
        ' Nothing entries in the list.
        Return gvAdresse.GetSelectedRows().
            Select(Function(h) TryCast(gvAdresse.GetRow(h), AddressItemSuchen)).
            ToList()
    End Function

#End Region

End Class
