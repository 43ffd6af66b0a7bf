' Designer half of a DevExpress ribbon form, whose constructor builds its controls through
' InitializeComponent and whose Dispose releases the designer component container before the base
' form cleans up.
Option Strict On
Option Explicit On

Imports JalviVia
Imports LanreTo
Imports GalleZa.S_JTSK
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_ZERT_ART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadOnly As Boolean
    Private gvMem As C_GridView_Menu

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose and only if it exists, not on a
        ' finalizer pass.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs either way so the ribbon form frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
