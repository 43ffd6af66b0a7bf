Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra
Imports ObraBex
Imports ObneZo.MidetorNGframe

Partial Public Class ucVertragZusTextRTF_edit
    Inherits XtraUserControl

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private Id_T_KatAdr As Integer = 0
    ' Member hinzufügen, um ein Graphics-Objekt zu speichern
    Private richEditGraphics As System.Drawing.Graphics = Nothing
    ' Flag to override drag-n-drop event
    Private customDragDropTarget As Boolean = False
    ''' <summary>
    ''' Field initializers run before InitializeComponent, so these captions are already loaded when
    ''' the constructor body starts.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214,1144", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, even without components.
        MyBase.Dispose(disposing)
    End Sub
End Class
