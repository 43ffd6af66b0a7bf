Imports MidetorAI.C_ImpVertrag
Imports MidetorLocCore
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Import_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; on the finalizer path disposing is
        ' False and they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Captured once when the form is created, before InitializeComponent runs; a later theme
    ''' switch does not update this field.
    ''' </summary>
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)

    Private FileName As String
    Private bolChange As Boolean        ' AGB / Conditions, changed
    ''' <summary>
    ''' Loaded once per form instance as a field initializer, before InitializeComponent runs.
    ''' ReadOnly fixes the reference, not the collection's contents.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "214,1811", "")

    Private Cl_Import_Vertrag As C_ImpVertrag
    Public Sub New()
        ' Der Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub
End Class
