<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_ZugriffsRechteN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uccL3 As ObraBex.ucCheckbox
    Friend WithEvents uccS3 As ObraBex.ucCheckbox
    Friend WithEvents uccL2 As ObraBex.ucCheckbox
    Friend WithEvents uccS2 As ObraBex.ucCheckbox
    Friend WithEvents uccL1 As ObraBex.ucCheckbox
    Friend WithEvents uccS1 As ObraBex.ucCheckbox
    Friend WithEvents uccS0 As ObraBex.ucCheckbox
    Friend WithEvents uccL0 As ObraBex.ucCheckbox
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolLoad As Boolean
    Private bolOK As Boolean
    ' The string group (program key 0) and the string ids that Run loads; declared in no part.
    Private Const lngModul As Integer = 0
    Private Const gc_str9 As String = ""

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents field is assigned before any
    ''' other code or handler touches the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose, never from finalization,
        ' where they may already be gone. The Nothing check covers a container that was never
        ' assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both paths, including when disposing is False, so the form's
        ' own window resources are still released. Keep it last, after the components have been
        ' disposed.
        MyBase.Dispose(disposing)
    End Sub

End Class
