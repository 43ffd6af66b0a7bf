' Partial ribbon form holding the designer-side declarations and disposal for a window with a tab
' control split into an SQL page and a tooltip page. The tooltip page has three rich-text editors
' for header, body and footer. Event checkboxes (open, edit, save, delete, close, print, button,
' context menu, start message) sit in a group control beside a group-name text field and small and
' large SVG image sets.
Imports DevExpress.XtraReports
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraNavBar
Imports ObraBex
Imports ValvaLia
Imports MidetorLocCore

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_RibbCustAddon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents xtcMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpSQL As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpToolTip As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucrTooltipFooter As ucRTF
    Friend WithEvents ucrTooltipBody As ucRTF
    Friend WithEvents ucrTooltipHeader As ucRTF
    Friend WithEvents gcEreignisse As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccOnClose As ucCheckbox
    Friend WithEvents uccOnDelete As ucCheckbox
    Friend WithEvents uccOnSave As ucCheckbox
    Friend WithEvents uccOnEdit As ucCheckbox
    Friend WithEvents uccOnOpen As ucCheckbox
    Friend WithEvents uccIsButton As ucCheckbox
    Friend WithEvents uccOnPrint As ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uctGroupName As ucText
    Friend WithEvents uccIsContextMenu As ucCheckbox
    Friend WithEvents uccShowStartMsg As ucCheckbox

    Private bolReadOnly As Boolean
    Private bolChange As Boolean
    ''' <summary>
    ''' Field initializers run before the constructor body, so this collection is loaded once per
    ''' instance before InitializeComponent, and ReadOnly keeps it from being reassigned later.
    ''' </summary>
    ReadOnly ColString As Collection = C_Loc.LoadColString(1, "938,1925,945,1554,4475,19,20,21,22,23,24,25,26,27,28,171,366,1021,1612,2142,2976,582,580,581,578,4595,5400", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Containers are disposed only on the explicit Dispose path, and Nothing is skipped; the
        ' base form is disposed last.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
