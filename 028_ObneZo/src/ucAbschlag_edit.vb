' Designer-generated part of a DevExpress user control that declares its grid bands and SVG image
' collections, keeps per-instance fields for a record id, read-only, change and save flags, an
' error collection and VAT data, and frees its designer components on dispose.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gbBasiswert As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gbMWST As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gbBetriebswirtschaft As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gbKonten As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Dim IdRechKopf As Integer
    Dim bolReadOnly As Boolean
    Dim _bolChange As Boolean
    ''' <summary>
    ''' Created with the control, so the collection is never Nothing when first used.
    ''' </summary>
    Dim colErr As New Collection
    Dim bolSave As Boolean

    Dim strID_T_MWST As String
    Dim strRelation As String
    Dim dtMWST As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is true, which is an explicit Dispose rather
        ' than finalization; the Nothing check covers a control with no components container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both branches so the base control always gets its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
