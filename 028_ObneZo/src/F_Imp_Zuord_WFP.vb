' Designer-side part of a DevExpress ribbon form that holds two grid and view pairs with their
' buttons, repository editors, a group control and two SVG image collections. The constructor
' loads ColString through WfpLocCore.C_Loc before InitializeComponent builds the controls. Dispose
' releases the components container and then the base form.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Imp_Zuord_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls' events.
    ''' </summary>
    Friend WithEvents sbAddNA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcNA As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvNA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCalcEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents sbDelHabArt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAddHabArt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcHabArt As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvHabArt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection

    Private bolLoad As Boolean 'Flag wenn geladen, um Fehler beim Laden zu finden

    Public Sub New()
        ' This runs before InitializeComponent, so ColString is already set while the controls are
        ' created.
        ColString = WfpLocCore.C_Loc.LoadColString(0, "340, 431, 491, 487, 495, 499, 515, 723, 949, 1503, 1504, 1505, 1506, 1507, 1508, 1509", "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' This runs only on explicit disposal, not from the finalizer, and only if a components
        ' container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
