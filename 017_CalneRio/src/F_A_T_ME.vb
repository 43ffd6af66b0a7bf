' Declares the designer half of a ribbon form: a grid view, two checkbox controls, a text control,
' small and large SVG image collections, a grid menu helper and a read-only flag. The constructor
' calls InitializeComponent, and Dispose releases the component container before the base
' disposal.
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_A_T_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvME As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccTRANSP As ObraBex.ucCheckbox
    Friend WithEvents uccProzent As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uctXrech As ObraBex.ucText

    'Gridview bereitstellen
    Dim gvMenu As JalviVia.C_GridView_Menu
    Dim bolReadOnly As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components can be Nothing, so disposing only when it exists avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form's cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
