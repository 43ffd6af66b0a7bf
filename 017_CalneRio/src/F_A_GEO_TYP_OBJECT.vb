' Partial DevExpress ribbon form that declares its editor controls, image collections and a few
' private state fields. The constructor builds the controls through InitializeComponent, and
' Dispose frees the components container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_GEO_TYP_OBJECT
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents uctTableNamePhysical_prefix As ObraBex.ucText
    Friend WithEvents lcTableNamePhysical As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccIst_FK As ObraBex.ucCheckbox
    Friend WithEvents uctFK_Typ_T_GEO_TYP_RELTABLE As ObraBex.ucText
    Friend WithEvents lcFK_Name_T_GEO_TYP_RELTABLE As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uctFK_Name_T_GEO_TYP_RELTABLE As ObraBex.ucText
    Friend WithEvents ucnTableLDNR As ObraBex.ucNumber
    Friend WithEvents uccIstTabelle As ObraBex.ucCheckbox
    Friend WithEvents uchTGeoTabelle As ObraBex.ucHelp
    Friend WithEvents uctFkTabelleName As ObraBex.ucText
    Friend WithEvents lcFkTabelleName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdGeoTypObject_TABLE As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean = False

    Private FieldOrder As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check skips cleanup during finalization, when disposing is False, and when no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, so the ribbon form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
