' Declares the controls of a DevExpress ribbon form as WithEvents fields, together with three
' private state fields, in a class marked as designer-generated.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, each control field keeps any Handles-bound event handlers wired when a new
    ''' instance is assigned, because Visual Basic detaches them from the old object and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents ucnSkonto2Kreditor As ucNumber
    Friend WithEvents ucnNettoTageKreditor As ucNumber
    Friend WithEvents uchRelTable5 As ucHelp
    Friend WithEvents uchRelTable4 As ucHelp
    Friend WithEvents uchRelTable3 As ucHelp
    Friend WithEvents uchRelTable2 As ucHelp
    Friend WithEvents uchRelTable1 As ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bbiJALVEVIAVersand As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccXRechnungErhalten As ucCheckbox
    Friend WithEvents gcKartendarstellung As GroupControl
    Friend WithEvents lcFarbeBackground As LabelControl
    Friend WithEvents cpeFarbeBackground As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents lcFarbeText As LabelControl
    Friend WithEvents cpeFarbeText As DevExpress.XtraEditors.ColorPickEdit
    Friend WithEvents uctSymbol As ucText
    Friend WithEvents uchLanguage As ucHelp
    Friend WithEvents uctPostfach As ucText
    Friend WithEvents uccIstLogistikKoord As ucCheckbox
    Friend WithEvents uccBMErhalten As ucCheckbox
    Friend WithEvents uccBelegErhalten As ucCheckbox

    ''' <summary>
    ''' These three fields are neither WithEvents nor initialized, so both strings start as Nothing
    ''' and bolChange starts as False until assigned.
    ''' </summary>
    Private Adr_Categorie As String
    Private SelIDs As String
    Private bolChange As Boolean

End Class
