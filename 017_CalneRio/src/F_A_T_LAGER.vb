' Designer part of a ribbon form: the constructor builds its controls, and Dispose releases the
' component container before the base form cleans up.
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraEditors


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class F_A_T_LAGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private bolReadOnly As Boolean
    Private gvMem As JalviVia.C_GridView_Menu
    Private IdT_Lager As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when disposing is False or when no container was created, so a Nothing container
        ' is never touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
