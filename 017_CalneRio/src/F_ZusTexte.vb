' Declares the designer half of a ribbon form. Its constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form. WithEvents fields hold the ribbon, the tree list with its columns, the check-box editors
' and the SVG image collections. The fields at the end hold state shared by the class's methods
' and get their start values when the form is constructed.
Imports System.ComponentModel

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports LanreTo
Imports MidetorNGrep.Alf
Imports ObneZoServices
Imports ObneZoServices.Werkzeuge.Werkzeuge
Imports ObneZoServices.Comm
Imports ObneZoServices.Comm.MidetorCommDbSql.ConnectionStringFunc
Imports ObneZoServices.MidetorEnumerations
Imports ObneZoServices.Comm.MidetorCommString
Imports ObneZoServices.Comm.MidetorCommDirectory
Imports ObneZoServices.AppDaten.FehlerMeldungenHandler


Imports ObneZoServices.Zust.ZusText
Imports ObneZoServices.ArtElemente.ArtElementeStammdaten
Imports SoltaRo.StammDaten
Imports CalneRio.MailService.MailAusgabe
Imports CalneRio.MailService.MailAttachHandler
Imports CalneRio.DirSrv
Imports CalneRio.DevRepDx
Imports CalneRio.DokumentenVerwaltung
Imports CalneRio.Vorgang.Unterordner
Imports MidetorNGgen.Clu.Clu_Tab_T_Adr

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_ZusTexte
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Code that uses the control fields must run after InitializeComponent, which this constructor
    ''' calls before anything else.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only when disposing is True. On the finalizer path managed
        ' objects are left alone, and the Nothing check covers a form with no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last, so the RibbonForm releases its own resources after the
        ' container's components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new instance to a field
    ''' moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents rcModel As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rsbModelDx As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernUnter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlSchablone As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tlcModelName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tlcACL As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riCheckACL As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcStandart As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riSTANDART As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcACLKurz As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bbiRename As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAuswahl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlcGlobal As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents riGlobal As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents tlcID_ACL As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Globale Variablen"
    Dim Id_T_Zustexte As String
    ''' <summary>
    ''' Until it is assigned, the array is Nothing, so code that reads it must allow for that.
    ''' </summary>
    Private richText() As Byte


    Dim sqlIstColumn As String
    Dim bolChange As Boolean

    Dim bolAuswahl As Boolean = False
    Dim isHelpForm As Boolean = False

    Dim istGlobalModel As Boolean
    Dim istSublevelesModel As Boolean

    Dim istSpeichernModelle As Boolean

    ''' <summary>
    ''' The counter starts at 1, not 0, while Id_T_KatAdr1 starts at 0. Fields with no initializer
    ''' take VB defaults: Nothing for String and Collection, False for Boolean.
    ''' </summary>
    Dim zustextIndex As Integer = 1
    Dim Id_T_KatAdr1 As Integer = 0

    ''' <summary>
    ''' VB Collection indexes are 1-based, and ColString stays Nothing until something assigns it.
    ''' </summary>
    Dim ColString As Collection


    ''' <summary>
    ''' Flag on Form Load
    ''' </summary>
    Dim bolLoad As Boolean = True


#End Region

End Class
