' Holds the designer-declared input controls and private state of a ribbon edit form; the
' constructor builds the controls, field initializers first load the localized strings and current
' skin, and Dispose releases the designer container before the base form.
Imports ObraBex
Imports CalbeTra
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer



    Friend WithEvents uctFreitext1 As ucText
    Friend WithEvents uchEinheit As ucHelp
    Friend WithEvents uctBezeichnung As ucText
    Friend WithEvents uctLang As ucText
    Friend WithEvents uchWarenGr As ucHelp
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBeschreibung As ucRTF
    Friend WithEvents ucrBemerkung As ucRTF

    Private SelIDs As String
    Private bolChange As Boolean
    Private arlFields As New ArrayList
    Private arlUnlockFileds As New ArrayList
    Private unlockCells As New ArrayList
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
    ''' <summary>
    ''' Loaded once per form instance, when its fields are initialized, which happens before
    ''' InitializeComponent runs.
    ''' </summary>
    Private ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "823,824,1074,1075,1076,1077,1080,816,817,818,1773,1774", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
