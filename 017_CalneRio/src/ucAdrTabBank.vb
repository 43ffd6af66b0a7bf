' Declares the designer-managed half of a DevExpress user control that implements IAdrTabControls.
' It holds bar buttons for exporting and printing, a help control, a checkbox and two SVG image
' collections, along with private state fields and the interface events. The Dispose override
' releases the components container before handing off to the base control.
Imports ValvaLia
Imports ObraBex
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabBank
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and only when the container exists;
        ' on the finalizer path, where disposing is False, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path, even when components is Nothing, so base cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind click handlers to these items.
    ''' </summary>
    Friend WithEvents bbiExportToXLS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToXLSX As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportToMHT As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAusdruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR01 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiR_ADR02 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uchWahrung As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uccBankRechnung2 As ObraBex.ucCheckbox

#Region "Variablen und Eigenschaften"
    ''' <summary>
    ''' This field and the next three start at 0, False and Nothing until assigned.
    ''' </summary>
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _AdrTab As String
    Private _IsChanged As Boolean
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Private frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' Like the button events, this is reachable only through IAdrTabControls. Its handler
    ''' signature is fixed by LanreTo.DataAction, not by the other tab events.
    ''' </summary>
    Private Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

#End Region

End Class
