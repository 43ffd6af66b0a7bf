' Dialog form whose constructor, outside the designer, registers a navigation service over
' navigationFrame and routes the Shown event to AufgabeViewModel.OnShown; Run loads the form
' strings and then shows it modally.
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.Utils.MVVM
Public Class F_AufgabeView

    Public Sub New()
        InitializeComponent()
        ' Design-time instances skip the wiring below, so the view model's services and commands
        ' are attached only at run time.
        If Not mvvmContext.IsDesignMode Then
            InitializeNavigation()
            InitializeBindings()
        End If
    End Sub

    Protected Overrides ReadOnly Property ShowMode() As DevExpress.XtraEditors.FormShowMode
        Get
            Return DevExpress.XtraEditors.FormShowMode.AfterInitialization
        End Get
    End Property

    Public Sub Run()

        MidetorLocCore.C_Loc.LoadFormStrings(CType(Me, Object), True)
        ShowDialog()

    End Sub
    Public Sub InitializeBindings()
        mvvmContext.OfType(Of AufgabeViewModel).WithEvent(Me, "Shown").EventToCommand(Sub(x) x.OnShown())
    End Sub
    Public Sub InitializeNavigation()
        ' The cast lets the navigation service use navigationFrame to host the views it navigates
        ' to.
        Dim navigationService As DevExpress.Utils.MVVM.Services.NavigationService = DevExpress.Utils.MVVM.Services.NavigationService.Create(CType(navigationFrame, DevExpress.Utils.MVVM.Services.IDocumentAdapterFactory))
        mvvmContext.RegisterService(navigationService)
    End Sub

End Class
