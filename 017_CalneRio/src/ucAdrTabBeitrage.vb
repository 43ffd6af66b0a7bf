' Designer-generated half of a DevExpress user control that implements IAdrTabControls. It holds
' the control's editors, grid and SVG image collections, along with address id, read-only and
' changed state. It exposes the interface's cancel, close, save and custom-action events, and it
' releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabBeitrage
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ucnFlache As ObraBex.ucNumber
    Friend WithEvents uchBeitragTyp As ObraBex.ucHelp
    ''' <summary>
    ''' gvBeitrag is the view through which this grid control shows its rows.
    ''' </summary>
    Friend WithEvents gcBeitrag As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvBeitrag As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _IsChanged As Boolean

    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    ''' <summary>
    ''' The handler type comes from LanreTo.DataAction, not from IAdrTabControls like the three
    ''' events above.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Private frmParameter As C_AdrFormParameter

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container may be Nothing when no components were added. When disposing is
        ' False, the call comes from finalization, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the control's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
