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
        ' Registers on the application-wide default container rather than a form-local one, so
        ' every new form registers another repository that all consumers of that container can
        ' resolve.
        DevExpress.Mvvm.ServiceContainer.Default.RegisterService(New CommDataRepository, False)
    End Sub

End Class
