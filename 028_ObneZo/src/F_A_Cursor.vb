' Declares a DevExpress ribbon form whose controls are held in WithEvents fields, so handlers can
' attach to them with Handles clauses. The constructor first fills the read-only ColString
' collection through MidetorLocCore.C_Loc.LoadColString and only then calls InitializeComponent,
' so the collection is already set when the controls are built. Dispose releases the designer
' component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_Cursor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls by name; assigning a new instance to a
    ''' field moves the bindings to that instance.
    ''' </summary>
    Friend WithEvents rcMain As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbMain As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgView As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiModel_Spalten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bsiModel_Selektion As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents nbcField_Sel As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgSelected As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents nbcFields_Alle As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents nbgGrund As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents sbRemoveSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAppendSelected As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Globale Deklarationen in diesem Formular"
    Dim Relation As String
    Dim bolOK As Boolean      'wurde das Formular ohne Abbruch beendet?
    Dim IdModel As String     'für das Speichern der Cursor mit IdModel
    Dim Typ As String
    ''' <summary>
    ''' ReadOnly still allows the constructor to assign it, so the empty New Collection from this
    ''' initializer exists only until the constructor replaces it.
    ''' </summary>
    Private ReadOnly ColString As New Collection

#End Region

    Sub New()
        ' Passes 0, a comma-separated list of numbers and an empty string, and the returned
        ' collection replaces the initial one.
        ColString = MidetorLocCore.C_Loc.LoadColString(0,
                                                   " 214, 328, 340, 431, 447, 451, 455, 459, 463, 467, 471, 475, 483, 487, 491, 495, 499, 503, 507, 511, 515, 519, 520, 521, 522, 523, 524, 525, 526, 527, 528, 529, 530, 531, 532, 533, 534, 535, 536, 537, 538, 539, 540, 541, 543, 544, 545, 546, 547, 548, 549, 550, 551, 552, 553, 554, 555, 556, 557, 558, 559, 560, 561, 562, 566, 567, 568, 569, 570, 571, 572, 573, 574, 575, 576, 577, 578, 580, 592, 593, 595, 596,  867, 868, 949, 950, 1038, 1039, 1461, 1528, 1546, 1547, 2093, 2096, 2181, 2114, 2115, 2116, 2117, 2255, 2256, 2257, 2258, 2961, 2962, 2963, 2964, 2965, 2957, 2958, 2959, 2960, 2966, 4575",
                                                   "")

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not from the
        ' finalizer, and components stays Nothing when no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, so the base form can release its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
