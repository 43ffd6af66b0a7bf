' Subclasses a DevExpress tab control and navigation frame so that each constructor sets the
' WinForms container-control style on itself.
Imports Newtonsoft.Json.Linq
Imports CalbeTra.DataConnector
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.Utils.Behaviors
Imports CalbeTra.MyExtension
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Public Class MyTabControl
    Inherits XtraTabControl

    Sub New()
        ' Setting the style in the constructor applies it before the control is shown.
        SetStyle(ControlStyles.ContainerControl, True)
    End Sub
End Class

Public Class MyNavigationFrame
    Inherits NavigationFrame

    Sub New()
        SetStyle(ControlStyles.ContainerControl, True)
    End Sub
End Class
