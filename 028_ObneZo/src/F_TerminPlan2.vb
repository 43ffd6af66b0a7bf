' Designer half of a DevExpress ribbon form for a scheduling screen. It declares a ribbon with an
' action group and a close group, a status bar, a banded grid with six columns under seven bands,
' a second grid with two views, month and year number inputs, six rich-text controls inside split
' containers, and some form-level state fields. The constructor builds the controls, and Dispose
' releases the component container before the base form cleans up. Every control is declared
' WithEvents, so event handlers can attach to it with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_TerminPlan2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rc As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents RepositoryItemRichTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit
    Friend WithEvents RepositoryItemMemoEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemMemoEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents grcoMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' The banded grid view lays out its six columns under bands rather than as a flat header row.
    ''' </summary>
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents AdvBandedGridView1 As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents ucnMonth As ObraBex.ucNumber
    Friend WithEvents ucnYear As ObraBex.ucNumber
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand5 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand6 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand7 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gcAuftrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAuftrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ucrBem As ObraBex.ucRTF
    Friend WithEvents ucr5 As ObraBex.ucRTF
    Friend WithEvents ucr4 As ObraBex.ucRTF
    Friend WithEvents ucr3 As ObraBex.ucRTF
    Friend WithEvents ucr2 As ObraBex.ucRTF
    Friend WithEvents ucr1 As ObraBex.ucRTF
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' These state fields start at their defaults (False, 0, Nothing) and are not touched by any
    ''' code in this file.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Private _bolChange As Boolean
    Dim ID_TERMIN_PLAN_BEM As Integer
    ''' <summary>
    ''' One Dim makes all five variables Date, and each starts as Date.MinValue until it is
    ''' assigned.
    ''' </summary>
    Dim d1, d2, d3, d4, d5 As Date

    Dim bolSave As Boolean

    ''' <summary>
    ''' The skin is read once, from the default look-and-feel, when the form is constructed. Because
    ''' the field is ReadOnly, it keeps that skin object even if the application switches skins
    ''' later.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    ''' <summary>
    ''' Each form instance gets its own empty cache, keyed by any object, so cached colours are
    ''' never shared between forms.
    ''' </summary>
    Private _colorCache As Dictionary(Of Object, Color) = New Dictionary(Of Object, Color)()

    Private dragStart As Boolean = False

    ''' <summary>
    ''' VB runs field initializers before this constructor body, so the skin and the colour cache
    ''' already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, so managed components are
        ' left alone. The Nothing check covers a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form disposes on both paths, releasing its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
