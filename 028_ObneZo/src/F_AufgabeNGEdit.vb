' Declares the fields of a DevExpress form for one AufgabeNGItem: the header and buttons, the
' editors with their layout items, a four-page tab pane with its user controls, and the form's own
' state. The item is held in _item, and three flags track its state, with _isLoading starting True
' and the other two False. Chat fields sit beside a Windows Forms timer set to 10 seconds. The
' constructor calls InitializeComponent, and Dispose releases the components container before the
' base form.
Imports MidetorControlLib
Imports DevExpress.XtraEditors
Imports MidetorComm
Imports MidetorCommGl
Imports MidetorCommGl.clNGasync
Imports RalraRix
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Filtering.Templates

''' <summary>
''' Fertiges Formular zur Bearbeitung Detail einer Aufgabe
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_AufgabeNGEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Friend WithEvents titleLabel As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' WithEvents lets handlers bind to the Click events of the save, delete and close buttons
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents sccMain As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lcgRoot As DevExpress.XtraLayout.LayoutControlGroup

    ''' <summary>
    ''' Each editor here has a layout item with the same name suffix declared below, for example
    ''' teTitle and lciTitle.
    ''' </summary>
    Friend WithEvents teTitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents icbStatus As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents icbPriority As DevExpress.XtraEditors.ImageComboBoxEdit
    ''' <summary>
    ''' These two image collections are declared next to the status and priority image combo boxes.
    ''' </summary>
    Friend WithEvents svgStatus As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgPriority As DevExpress.Utils.SvgImageCollection
    Friend WithEvents tsPrivate As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lueUserAufgabe As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents teUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teDatum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents deDatumVon As DevExpress.XtraEditors.DateEdit
    Friend WithEvents deDatumBis As DevExpress.XtraEditors.DateEdit
    Friend WithEvents teDatumFinish As DevExpress.XtraEditors.TextEdit
    Friend WithEvents hleModule As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents meDescription As DevExpress.XtraEditors.MemoEdit

    Friend WithEvents lciTitle As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciPriority As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciPrivate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciUserAufgabe As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciUser As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDatum As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDatumVon As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDatumBis As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDatumFinish As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciModule As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDescription As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' The tab pane has four pages, and each page matches one of the four user controls declared
    ''' below.
    ''' </summary>
    Friend WithEvents tabPane As DevExpress.XtraBars.Navigation.TabPane
    Friend WithEvents tnpNotizen As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpDokumente As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpNachrichten As DevExpress.XtraBars.Navigation.TabNavigationPage
    Friend WithEvents tnpAktivitat As DevExpress.XtraBars.Navigation.TabNavigationPage

    Friend WithEvents ucNotizen As ucAufgabeNGNotizen
    Friend WithEvents ucDokumente As ucAufgabeNGDokumente
    Friend WithEvents ucChat As ucMessageNGChat
    Friend WithEvents ucAktivitat As ucAufgabeNGAktivitat

    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' colString starts as Nothing, so any code that uses it must check for that or assign it
    ''' first.
    ''' </summary>
    Private colString As Collection = Nothing

    Private _item As AufgabeNGItem

    Private _isChanged As Boolean = False
    ''' <summary>
    ''' _isLoading starts True, unlike _isChanged and _isDeleted, which both start False.
    ''' </summary>
    Private _isLoading As Boolean = True
    Private _isDeleted As Boolean = False

    ''' <summary>
    ''' ReadOnly means this one error provider is created with the form and is never replaced during
    ''' its lifetime.
    ''' </summary>
    Private ReadOnly _errorProvider As New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider()

    ' Chat-Variablen
    Private _chat As MessageNGChatItem
    Private _chatStamp As String
    Private _captionNachrichten As String
    ''' <summary>
    ''' A Windows Forms timer is disabled until it is started, so this one ticks only after that,
    ''' every 10000 ms (10 seconds), and WithEvents lets a Handles clause receive its Tick.
    ''' </summary>
    Private WithEvents _chatTimer As New System.Windows.Forms.Timer With {.Interval = 10000}

    ''' <summary>
    ''' InitializeComponent runs before anything else in the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit dispose with a container
        ' present, but the base form is disposed in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
