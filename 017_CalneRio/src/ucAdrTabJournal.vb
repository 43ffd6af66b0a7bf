' Designer-managed half of a DevExpress user control that implements IAdrTabControls; it declares
' the editors, labels, ribbon items and SVG image collections, plus a few private state fields,
' and its Dispose override releases the designer component container before the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabJournal
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing when no non-visual components were added, and disposing is
        ' False on finalizer calls, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so base resources are released even without a container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Date and time values are split into paired DateEdit and TimeEdit editors, each captioned by
    ''' a LabelControl.
    ''' </summary>
    Friend WithEvents teErinnTermin As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcErinnTermin As DevExpress.XtraEditors.LabelControl
    Friend WithEvents deErinnTermin As DevExpress.XtraEditors.DateEdit
    Friend WithEvents deTimeRemember As DevExpress.XtraEditors.DateEdit
    Friend WithEvents deTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents teTimeRemember As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcTimeRemember As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeTo As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents lcTimeTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcTimeFrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents teTimeFrom As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents uchKatJournal As ObraBex.ucHelp
    Friend WithEvents ucrNotiz As ObraBex.ucRTF
    Friend WithEvents deFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEmailImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private IdAdrJournal As Integer
    Private alOpenFile As ArrayList
    Private ColString As Collection
    Dim frmParameter As C_AdrFormParameter

End Class
