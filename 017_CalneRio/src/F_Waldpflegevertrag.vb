' Declares the designer-managed side of a DevExpress ribbon form that holds a material grid, two
' SVG image collections, three each of custom checkbox, text, number and help controls, and
' private per-form state. Construction calls InitializeComponent, and Dispose frees the component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind these controls' events, and each field stays Nothing
    ''' until assigned.
    ''' </summary>
    Friend WithEvents gcMaterial As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMaterial As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents uctFreiText3 As ObraBex.ucText
    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucnFreiNum3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1 As ObraBex.ucNumber
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp

    ''' <summary>
    ''' These start at 0, False or Nothing, so the Collection and ArrayList must be created before
    ''' use.
    ''' </summary>
    Private Id_Wpv As Integer
    Private bolChange As Boolean
    Private bolReadOnly As Boolean
    Private ColString As Collection
    Private ID_ACL1 As Integer
    Private alOpenFile As ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no container was created, and disposing is False on the
        ' finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
