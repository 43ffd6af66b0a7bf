' Partial ribbon form whose designer-side half wires up construction, teardown and the layout
' fields. The constructor runs InitializeComponent before anything else, so controls exist before
' any later setup touches them. Dispose first releases the shared components container when
' disposal is explicit, then always hands off to the base RibbonForm. The fields hold DevExpress
' layout items, each wrapping one editor with a caption and position, and layout groups that
' arrange those items into sections.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HAB_NEW2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' A parameterless constructor lets the Windows Forms designer create the form, and
    ''' InitializeComponent must run first because every Friend field below stays Nothing until it
    ''' does.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only for an explicit Dispose call, not for finalization.
        ' AndAlso short-circuits, so a form that never created its components container skips the
        ' call instead of dereferencing Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If so the RibbonForm releases its own resources on both
        ' the explicit and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As SYSTEM.ComponentModel.IContainer

    ''' <summary>
    ''' Each LayoutControlItem gives one editor its caption, size and place in the DevExpress
    ''' layout. WithEvents allows Handles clauses on these fields, and Friend scope lets other code
    ''' in the same assembly reach them.
    ''' </summary>
    Friend WithEvents uctFreiText1item As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A LayoutControlGroup is a container that arranges a set of LayoutControlItems as one
    ''' section. GroupControl3item through GroupControl8item follow this same pattern.
    ''' </summary>
    Friend WithEvents GroupControl3item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ucdFreiDatum5item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdFreiDatum4item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdFreiDatum3item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdFreiDatum2item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdFreiDatum1item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucnFreiNum5item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucnFreiNum4item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucnFreiNum3item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucnFreiNum2item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucnFreiNum1item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl4item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents uchRelTable5item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchRelTable4item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchRelTable3item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchRelTable2item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchRelTable1item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl5item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ucdDatumGesperrtitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdDatumFreigabeitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctAbgeschlNameitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdDatumAbgeschlitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctGesperrtNameitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctFreigabeNameitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl6item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ucrBemerkungitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucrBemerkungInternitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl7item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents uchWaldbesitzeritem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchZugangsartitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchLieferartVkitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchVertragitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchAbfuhritem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctAbfOrtNameitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchLieferartEkitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchObjektitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchEinschlagsartitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uctLagerortitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchRueckeartitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchProjektitem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Like the groups above, this group only arranges items. Data binding and validation stay with
    ''' the editors that its items wrap.
    ''' </summary>
    Friend WithEvents GroupControl8item As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents uctNameitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchFWJitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdHabitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ucdDUitem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents uchACLitem As DevExpress.XtraLayout.LayoutControlItem

End Class
