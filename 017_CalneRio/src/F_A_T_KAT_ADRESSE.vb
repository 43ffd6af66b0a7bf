Imports DevExpress.XtraBars

Partial Public Class F_A_T_KAT_ADRESSE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim tbl_Name As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before the constructor
    ''' does anything else.
    ''' </summary>
    Public Sub New()
        InitializeComponent()        ' Diese Regel beim Ausführen unbedingt belassen
        ' Registers on the application-wide default container rather than a form-local one; the
        ' repository is unregistered again when this form is disposed.
        Dim repository As New CommDataRepository
        DevExpress.Mvvm.ServiceContainer.Default.RegisterService(repository, False)
        AddHandler Me.Disposed, Sub(sender, e) DevExpress.Mvvm.ServiceContainer.Default.UnregisterService(repository)
    End Sub

End Class
