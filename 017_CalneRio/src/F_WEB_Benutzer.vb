' Designer-side partial of a DevExpress ribbon form that declares its checkbox controls, a
' password-reset button and private state flags, and owns a component container that Dispose
' releases before base disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_WEB_Benutzer
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uccBereitstellungen As ObraBex.ucCheckbox
    Friend WithEvents uccHolzerfassung As ObraBex.ucCheckbox
    Friend WithEvents uccFahrerverwaltung As ObraBex.ucCheckbox
    Friend WithEvents bbiPasswordReset As DevExpress.XtraBars.BarButtonItem

    Private bolReadOnly As Boolean
    Private IDs_Item As String
    Private IsADR As Boolean = False
    Private bolChange As Boolean

    Private bolUserAsEmail As Boolean = False
    Private Const fixPassword As String = "***SENS***"

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before other members use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and only if one was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both cases so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
