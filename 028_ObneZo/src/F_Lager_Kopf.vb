' Designer-generated part of a ribbon form that declares its ribbon export and print items, five
' ucHelp controls, two SVG image collections and three integer ID fields, and releases the
' designer component container when the form is disposed.
Imports ObraBex
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Lager_Kopf
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, and disposing is False
        ' on the finalizer path, so the container is released only on an explicit dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the form's other partial part bind to these items'
    ''' events.
    ''' </summary>
    Friend WithEvents bbiExportToRTF As BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiPrintPreview As BarButtonItem
    Friend WithEvents bbiExport As BarButtonItem
    Friend WithEvents uchRelAdr5 As ucHelp
    Friend WithEvents uchRelAdr4 As ucHelp
    Friend WithEvents uchRelAdr3 As ucHelp
    Friend WithEvents uchRelAdr2 As ucHelp
    Friend WithEvents uchRelAdr1 As ucHelp
    Friend WithEvents svgImageSmall As SvgImageCollection
    Friend WithEvents svgImageLarge As SvgImageCollection

    ''' <summary>
    ''' These three IDs start at 0 and are not assigned anywhere in this part.
    ''' </summary>
    Private IdLagerBuchungKopf As Integer
    Private IdT_Lager As Integer
    Private IdAcl As Integer
End Class
