' A DevExpress view model that holds two editable strings and exposes FullName built from them.
' When the overridable properties change through the POCO-generated proxy, the matching On…Changed
' handlers announce FullName so bindings refresh it.
Imports DevExpress.Mvvm
Imports DevExpress.Mvvm.POCO

Public Class MainViewModel
    Inherits ViewModelBase

    Public Sub New()
        Name = "Mrkvicka"
        Vorname = "Jozko"
    End Sub

    Public Overridable Property Name As String

    Public Overridable Property Vorname As String

    Protected Sub OnVornameChanged()
        RaisePropertyChanged(Function(x) x.FullName)

    End Sub

    Protected Sub OnNameChanged()
        RaisePropertyChanged(Function(x) x.FullName)

    End Sub

    Public ReadOnly Property FullName As String
        Get
            ' Vorname comes first, then a space, then Name, so after ClearName the result is a
            ' single space.
            Return String.Format("{0} {1}", Vorname, Name)

        End Get
    End Property

    Public Shared ReadOnly Property IsReadOnly As Boolean
        Get
            Return True
        End Get

    End Property

    Public Sub ClearName()
        Vorname = ""
        Name = ""
    End Sub
End Class
