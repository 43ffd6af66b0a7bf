' Ribbon form part that keeps the form's state flags and a localized string collection, builds its
' designer components in the constructor and releases them on dispose.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking.Helpers
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports Microsoft.Office.Interop
Imports MidetorControlLib
Imports MidetorControlLib.MaskedTextBox
Imports ObneZo.MidetorGeneralDll

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

    Private bolLoad As Boolean = False
    Private bolChange As Boolean = False
    Private pIdUsers As Integer = 0
    Private bolReadOnly As Boolean = False
    Private istNeu As Boolean = False
    Private bolOutLook As Boolean = True
    Private fromRun As Boolean = True
    Private bolShowING115 As Boolean = False
    ''' <summary>
    ''' Initialized per instance before the constructor body runs, so these strings are already
    ''' loaded when InitializeComponent and later code execute.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "254,287,288,289,1193,1194,1284,1285,1286,1287,1288,1289,1290,2641,3357,1880,3961,4032,4033,3598,5382", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing when the designer added no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, including calls where disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
