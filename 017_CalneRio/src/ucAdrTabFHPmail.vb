' Declares the designer-generated fields of a DevExpress user control that fills one tab of an
' address form and takes part in that form through IAdrTabControls. A ribbon carries edit, save,
' cancel, close, info, new, delete, alert, print-preview and export buttons. The body is built
' from group controls, an email text field with an error picture beside it, a grid with its grid
' view, checkboxes, a rich-text remark box and two SVG image collections. The tab's cancel, close,
' save and custom-action events are exposed only through the interface.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CalbeTra
Imports ValvaLia
Imports LanreTo
Imports MidetorNGgen


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabFHPmail
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose; on the finalizer path,
        ' where disposing is False, they are left alone. The Nothing check covers a designer that
        ' created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths so the control's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events. Friend makes
    ''' each control reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents rcAdr As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichernClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAlert As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgInfo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcLagerplatz As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctTechEmail As ObraBex.ucText
    Friend WithEvents gcLager As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLager As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
    Friend WithEvents peErrorEmailTech As DevExpress.XtraEditors.PictureEdit

#Region "Declaration - Form events and parameters "

#Region "Events"
    ''' <summary>
    ''' A Private event that implements an interface event can be subscribed to only through an
    ''' IAdrTabControls reference, while this class can still raise it directly.
    ''' </summary>
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick

    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick

    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    ''' <summary>
    ''' Unlike the three button events, this one takes its signature from the DataAction delegate
    ''' rather than from a handler type nested in the interface.
    ''' </summary>
    Private Event OnCustomAction As DataAction Implements IAdrTabControls.OnCustomAction
#End Region

    ''' <summary>
    ''' Dim at class level makes this field Private. It stays Nothing until a value is assigned.
    ''' </summary>
    Dim frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' A Visual Basic Collection is 1-based and this field is Nothing until it is created, so
    ''' reading it before then throws NullReferenceException.
    ''' </summary>
    Dim colString As Collection
#End Region

End Class
