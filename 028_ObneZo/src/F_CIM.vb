' Declares the designer part of the F_CIM ribbon form: its disposal, the controls it exposes with
' events, a few Boolean flags, an integer key, and two read-only string collections. Field
' initializers run before the constructor body, so xtcCIM and both collections already exist when
' InitializeComponent is called.
Imports System.ComponentModel
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.Utils
Imports OpenAI.Chat
Imports ValvaLia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_CIM

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only when disposing is True and it was ever created;
        ' the base call below runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the other controls, this tab control is created in its declaration, so it is never
    ''' Nothing once the form object exists.
    ''' </summary>
    Friend WithEvents xtcCIM As JalviVia.MyTabControl = New JalviVia.MyTabControl()
    Friend WithEvents bbiAbgleichLfs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpLFS As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLFS As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLFS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciStorniert As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiStorno As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiXMLfrachtbrief As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtpEUDR As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucEudrData As CalneRio.ucEUDRGrid
    Friend WithEvents rpgEUDR As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem

    Private bolReadonly As Boolean
    Private IdCIM_Kopf As Integer
    Private bolChange As Boolean
    ''' <summary>
    ''' bolLoad starts True and bolModal False, while bolReadonly, bolChange and IdCIM_Kopf keep
    ''' their defaults of False and 0.
    ''' </summary>
    Private bolLoad As Boolean = True
    Private bolModal As Boolean = False
    ''' <summary>
    ''' Each collection is loaded once per form instance; the calls differ in the first argument, 0
    ''' here and 2 for the grid set, and each passes a comma-separated list of numbers.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "997,3604,3642,3643,3644,3650,3585,432,434,576,723,3669,3665,3666,3667", "")


    Private ReadOnly ColStringGrid As Collection = MidetorLocCore.C_Loc.LoadColString(2, "576,723,724,727,728,729,432,2215,2545,2546,2209,2210,1557,1556,2211,487,2547,511,2142,2544,2543,3167,5122,5123,5124", "")

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
