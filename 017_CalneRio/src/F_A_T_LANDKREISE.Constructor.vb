Imports DevExpress.XtraGrid
Imports ObraBex
Imports CalbeTra
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Partial Public Class F_A_T_LANDKREISE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTblDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Private tbl_Name As String = ""

    Public Sub New()
        InitializeComponent()
        ' A new repository is created for every form instance, so two open copies of this form do
        ' not share one.
        Dim repository = New CommDataRepository()
        ' Registered in the static ServiceContainer.Default rather than in a container local to
        ' this form, so any code resolving that service type from the default container can reach
        ' this repository. It is unregistered again when this form is disposed.
        DevExpress.Mvvm.ServiceContainer.Default.RegisterService(repository, False)
        AddHandler Me.Disposed, Sub(sender, e) DevExpress.Mvvm.ServiceContainer.Default.UnregisterService(repository)
    End Sub
End Class
