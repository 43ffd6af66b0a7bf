''' <summary>
''' Start page of the task view (F_AufgabeView, AufgabeViewModel.OnShown): the greeting with the
''' number of open tasks of the current user, shown before the list. The greeting control of the
''' task module (ucAufgabeNGLogo) draws it. NavigationService creates it by its class name.
''' </summary>
Public Class ucAufgabeLogo
    Inherits ucAufgabeNGLogo

    Public Sub New()
        MyBase.New()
        If DesignMode Then Return
        SetGreeting(C_Aufgabe.GetAufgabeCount())
    End Sub

End Class
