' Declares the controls and private state of a DevExpress ribbon form that combines a ribbon menu
' and status bar with a grid, add and delete buttons, and help and text inputs. The constructor
' calls InitializeComponent. Dispose releases the components container before the base form cleans
' itself up.
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Imp_Kopf_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any part of this partial class handle these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents sbDel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uchHabArt As ucHelp
    Friend WithEvents uctHabartSt As ucText
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcform As DevExpress.XtraEditors.GroupControl
    Friend WithEvents riText As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' This relation name is fixed when the form is constructed and is never reassigned.
    ''' </summary>
    Private ReadOnly strRelation As String = "IMP_KOPF_IMPORTFHP"
    Private bolLoad As Boolean
    Private KuUID As String
    ''' <summary>
    ''' The skin is read once, when the form is created, from whichever default look and feel is
    ''' active at that moment.
    ''' </summary>
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked before it is disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
