' Subclasses the DevExpress tab control so WinForms treats it as a container control.
Imports DevExpress.XtraTab

Public Class MyTabControl
    Inherits XtraTabControl

    Sub New()
        SetStyle(ControlStyles.ContainerControl, True)
    End Sub

End Class
