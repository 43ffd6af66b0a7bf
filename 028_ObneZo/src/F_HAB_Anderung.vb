' Designer-generated partial declaration of a DevExpress ribbon form, holding its controls as
' WithEvents fields so Handles clauses can attach event handlers to them, plus private fields for
' form state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uchErlosgruppe As ObraBex.ucHelp
    Friend WithEvents ucRTFBemerkungHab As ObraBex.ucRTF
    Friend WithEvents bciFreigabenKopf As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciGesperrtKopf As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bciAbgeschlossen As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents uctAbfOrtNameHAB As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchMassnahme As ObraBex.ucHelp
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents bbiHabZertFill As DevExpress.XtraBars.BarButtonItem

    Private bolRech As Boolean
    ''' <summary>
    ''' Being Const, this marker text is inlined at compile time wherever it is used.
    ''' </summary>
    Private Const Leer As String = "[leer]"
    ''' <summary>
    ''' These three flags, like bolRech above, stay False until code assigns them.
    ''' </summary>
    Private isFreigabenChecked As Boolean
    Private isGesperrtChecked As Boolean
    Private isAbgeschlossenChecked As Boolean
    ''' <summary>
    ''' As an Integer field, it starts at 0 until assigned.
    ''' </summary>
    Private IDHabKopf_ifOnlyOne As Integer

End Class
