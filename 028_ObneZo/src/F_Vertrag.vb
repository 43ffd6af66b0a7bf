' A designer-generated partial part of a DevExpress ribbon form. It declares the ribbon pages,
' groups, buttons and check items, and the widget-view documents with their row and column
' definitions. It also declares private fields that hold user-control instances and form state.
' Dispose releases the designer's component container before handing cleanup to the RibbonForm
' base.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization, and only
        ' if the designer created a container at all.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, so the RibbonForm base always gets to release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these items through Handles clauses. Reassigning a field
    ''' moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents bbiArtSpalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiModel_Spalten As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These widget documents sit in a grid defined by three column definitions and six row
    ''' definitions declared below.
    ''' </summary>
    Friend WithEvents docZert As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents docZugeord As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents bbiZugeord As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarCheckItem keeps a checked state that flips on each click, unlike the plain
    ''' BarButtonItem entries.
    ''' </summary>
    Friend WithEvents bciUnterschrift As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents rpgUnterschrift As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bsiRepTemplate As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiHRDPreisUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciUnterschrift2 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiVersandMailDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgVersandmodul As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ColumnDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents ColumnDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition
    Friend WithEvents docEUDR As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Friend WithEvents RowDefinition1 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition2 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition3 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition4 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition5 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents RowDefinition6 As DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition
    Friend WithEvents bbiEUDR_Add As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_Del As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Two separate SVG collections let items draw their glyphs from different image sets.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents rpArtikelFenster As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAuswahlen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSpecialAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciRahmenVertrag As DevExpress.XtraBars.BarCheckItem

#Region "decl."

    Private objKunde As ucVertragKunde

    Private objKopfInfo As ucVertragKopf_info

    ''' <summary>
    ''' Both this field and the next have the same control type, so the form keeps two independent
    ''' instances side by side.
    ''' </summary>
    Private objZusTextRTF1Info As ucVertragZusTextRTF_info

    Private objZusTextRTF2Info As ucVertragZusTextRTF_info

    Private objAbschlagInfo As ucVertragAbschlag_info

    Private objPDF As ucVertragPDF

    Private objMengenInfo As ucVertragMengen_info

    Private objPreisInfo As ucVertragPreis_info

    ''' <summary>
    ''' This is typed as the general XtraUserControl, so any derived user control can be stored
    ''' here.
    ''' </summary>
    Private objLiefer As DevExpress.XtraEditors.XtraUserControl

    Private objArtikelEdit As ucArtikel_edit

    Private objZertInfo As ucVertragZert_info

    Private objZugeord As ucVertragZugeord_info

    Private objEUDR As CalneRio.ucEUDRGrid

    ''' <summary>
    ''' Until it is assigned, this is False, so the form starts out treated as editable.
    ''' </summary>
    Private bolReadOnly As Boolean

    ''' <summary>
    ''' Until it is assigned, this is 0.
    ''' </summary>
    Private IdVertragKopf As Integer

    ''' <summary>
    ''' Unlike the other state fields this is Public, so code outside the form can read or reset the
    ''' changed flag.
    ''' </summary>
    Public bolChange As Boolean

    Private bolNew As Boolean

    Private typKat As String

    Private clVW As C_WidgetView

#End Region

End Class
