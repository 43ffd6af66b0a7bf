' Shows a modal dialog for editing one AufgabeItem, built on the DevExpress MVVM framework. The
' constructor registers new repositories in the default service container for as long as the form
' lives, and binds the controls to AufgabeEditViewModel. Run sends a clone of the item to the view
' model as a "LOAD" message through the default messenger. It then shows the dialog and, once it
' closes, returns whether the view model marked the item as changed.
Imports System.Linq.Expressions
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.DataModel
Imports DevExpress.Mvvm.UI
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraEditors.Repository
Imports MidetorLocCore.C_Loc
Imports CalneRio
Imports JaldeRio
Imports MidetorNGrep


Public Class F_AufgabeEdit

    Public Sub New()
        Me.InitializeComponent()

        Dim aufgabeRepository As New AufgabeRepository(), commRepository As New CommDataRepository
        ServiceContainer.Default.RegisterService(aufgabeRepository)
        ServiceContainer.Default.RegisterService(commRepository)
        ' Removes these same instances when the form is disposed, so the shared default container
        ' stops serving this form's repositories after the form is gone.
        AddHandler Me.Disposed, Sub(sender, e)
                                    ServiceContainer.Default.UnregisterService(aufgabeRepository)
                                    ServiceContainer.Default.UnregisterService(commRepository)
                                End Sub

        ' Bindings are set up only at run time, not while the designer hosts the form.
        If Not Me.mvvmContext.IsDesignMode Then
            Me.InitializeBindings()
        End If
    End Sub


    Protected Overrides ReadOnly Property ShowMode As DevExpress.XtraEditors.FormShowMode
        Get
            Return DevExpress.XtraEditors.FormShowMode.AfterInitialization
        End Get
    End Property


    Public Function Run(pAufgabeItem As AufgabeItem) As Boolean

        LoadFormStrings(Me, True)

        Dim viewModel = Me.mvvmContext.GetViewModel(Of AufgabeEditViewModel)()

        Dim msg As New ActionCmdParamters With {
            .Item = pAufgabeItem.Clone,
            .ActionName = "LOAD"
            }
        DevExpress.Mvvm.Messenger.Default.Send(msg)

        ' Blocks until the dialog closes, so the value returned reflects what happened during
        ' editing.
        Me.ShowDialog()

        Return viewModel.IsChanged

    End Function

    Public Sub InitializeBindings()
        Dim fluentApi As MVVMContextFluentAPI(Of AufgabeEditViewModel) = Me.mvvmContext.OfType(Of AufgabeEditViewModel)()

        fluentApi.BindCommand(Me.btnBack, Sub(x) x.CloseForm())
        fluentApi.BindCommand(Me.btnSave, Sub(x) x.Save())

        fluentApi.SetBinding(Me.titleLabel, Function(lbl) lbl.Text, Function(x) x.Title)
        fluentApi.SetBinding(Me.tsPrivate, Function(ts) ts.IsOn, Function(x) x.IsPrivate)

        fluentApi.SetBinding(Me.lueUsers.Properties, Function(p) p.DataSource, Function(x) x.Users)
        ' The user lookup can be edited only while the private switch is on.
        fluentApi.SetBinding(Me.lueUsers, Function(lue) lue.ReadOnly, Function(x) Not x.IsPrivate)
        fluentApi.SetBinding(Me.lueUsers, Function(lue) lue.EditValue, Function(x) x.IDUser)

        fluentApi.SetObjectDataSourceBinding(Me.aufgabeBindingSource, Function(x) x.Item, Sub(x) x.Update())
    End Sub

End Class
