' Designer half of a DevExpress ribbon form: the constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports CalbeTra.C_PUB
Imports JalviVia
Imports LanreTo
Imports LanreTo.C_WAC
Imports MidetorNGgen
Imports ObneZoServices.ObneZoServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_ABSCHLAG_TYP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not from the finalizer, and
        ' are skipped when the designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private isReadOnly As Boolean
    Private gvMem As C_GridView_Menu

#Region "New()"
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub
#End Region

End Class
