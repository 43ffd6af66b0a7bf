Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

''' <summary>
''' List page of the task view (F_AufgabeView, AufgabeViewModel.OnShown): the tasks of
''' AufgabeListViewModel in a grid, with new, edit and complete, and a switch that also shows
''' completed tasks. NavigationService creates it by its class name. Laid out in code; it has no
''' designer file.
''' </summary>
Public Class ucAufgabeListView
    Inherits XtraUserControl

    Private ReadOnly components As New System.ComponentModel.Container()
    Private ReadOnly mvvmContext As New MVVMContext(components)
    Private ReadOnly gcItems As New GridControl
    Private ReadOnly gvItems As New DevExpress.XtraGrid.Views.Grid.GridView
    Private ReadOnly pnlTop As New PanelControl
    Private ReadOnly titleLabel As New LabelControl
    Private ReadOnly btnNew As New SimpleButton With {.Text = "Neu$"}
    Private ReadOnly btnEdit As New SimpleButton With {.Text = "Bearbeiten$"}
    Private ReadOnly btnComplete As New SimpleButton With {.Text = "Erledigt$"}
    Private ReadOnly tsShowAll As New ToggleSwitch

    Public Sub New()
        mvvmContext.ContainerControl = Me
        mvvmContext.ViewModelType = GetType(AufgabeListViewModel)

        pnlTop.Dock = DockStyle.Top
        pnlTop.Height = 40
        titleLabel.Location = New Point(8, 12)
        btnNew.SetBounds(220, 8, 90, 24)
        btnEdit.SetBounds(316, 8, 90, 24)
        btnComplete.SetBounds(412, 8, 90, 24)
        tsShowAll.SetBounds(508, 8, 120, 24)
        pnlTop.Controls.AddRange({titleLabel, btnNew, btnEdit, btnComplete, tsShowAll})
        gcItems.Dock = DockStyle.Fill
        gcItems.MainView = gvItems
        gvItems.OptionsBehavior.Editable = False
        Controls.Add(gcItems)
        Controls.Add(pnlTop)

        If mvvmContext.IsDesignMode Then Return
        InitializeBindings()
    End Sub

    Private ReadOnly Property ViewModel As AufgabeListViewModel
        Get
            Return mvvmContext.GetViewModel(Of AufgabeListViewModel)()
        End Get
    End Property

    Public Sub InitializeBindings()
        With mvvmContext.OfType(Of AufgabeListViewModel)
            .SetBinding(titleLabel, Function(lbl) lbl.Text, Function(x) x.Title)
            .SetBinding(gcItems, Function(g) g.DataSource, Function(x) x.Items)
            .SetBinding(tsShowAll, Function(t) t.IsOn, Function(x) x.ShowAllItems)
            .BindCommand(btnNew, Sub(x) x.[New]())
            .BindCommand(btnEdit, Sub(x) x.Edit())
        End With

        ' The focused row is the view model's selection; a double click edits it.
        AddHandler gvItems.FocusedRowChanged, Sub() ViewModel.SelectedItem = TryCast(gvItems.GetFocusedRow(), AufgabeItem)
        AddHandler gvItems.DoubleClick, Sub()
                                            If ViewModel.CanEdit() Then ViewModel.Edit()
                                        End Sub
        AddHandler btnComplete.Click, Sub()
                                          If ViewModel.SelectedItem IsNot Nothing Then ViewModel.Complete(ViewModel.SelectedItem)
                                      End Sub
    End Sub

End Class
