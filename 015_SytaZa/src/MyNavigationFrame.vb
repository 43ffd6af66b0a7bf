' Subclasses the DevExpress navigation frame so WinForms treats it as a container control.
Imports DevExpress.XtraBars.Navigation

Public Class MyNavigationFrame
    Inherits NavigationFrame

    Sub New()
        SetStyle(ControlStyles.ContainerControl, True)
    End Sub

End Class
