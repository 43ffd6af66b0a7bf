' Designer-side part of a DevExpress ribbon form that declares its grid view, help controls and
' SVG image collections, builds them through InitializeComponent in the constructor, and frees the
' designer's component container when disposed.
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_KLR_LOHNARTEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvLohnarten As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchStundenFaktor As ObraBex.ucHelp
    Friend WithEvents uchKostenFaktor As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private gvMem As C_GridView_Menu

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal (disposing True), and only if
        ' the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
