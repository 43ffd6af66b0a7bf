' Shows a logo view, waits 2.5 seconds, then shows the list view through the navigation service; a
' repository is registered once for the whole type.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO

Public Class AufgabeViewModel

    Private _Title As String

    Sub New()
        Me.Title = "Aufgabenliste$"
    End Sub

    Shared Sub New()
        ' The shared constructor runs before the first instance is created.
        ServiceContainer.Default.RegisterService(New AufgabeRepository(), False)
    End Sub

    Public Property Title As String
        Get
            Return _Title
        End Get
        Private Set(value As String)
            _Title = value
        End Set
    End Property

    Protected ReadOnly Property NavigationService() As INavigationService
        Get
            Return Me.GetService(Of INavigationService)()
        End Get
    End Property

    Public Async Function OnShown() As Task
        Me.NavigationService.Navigate(NameOf(ucAufgabeLogo), Nothing, Me, False)
        Await Task.Delay(2500)
        ' Only this navigation passes True as the journal flag.
        Me.NavigationService.Navigate(NameOf(ucAufgabeListView), Nothing, Me, True)
    End Function

End Class
