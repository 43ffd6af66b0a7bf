''' <summary> Eingabe von VkLosvorgaben
''' <para>(Ereignisse und Funktionen für das Formular)</para></summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Losvorgabe
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchKalamitat As ObraBex.ucHelp
    Friend WithEvents uchNA As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ' Formularvariablen 
    Private IdLosVorgabe As Integer
    Private bolChange As Boolean
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' InitializeComponent must run before anything else touches a control, since every WithEvents
    ''' field is Nothing until it assigns them, and Handles-clause handlers attach only at that
    ''' assignment.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the explicit Dispose path releases the container; when called from the finalizer,
        ' disposing is False and other managed objects must not be touched. components stays
        ' Nothing if no non-visual component was ever added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the ribbon, grid and other child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
