' Designer-maintained half of a wizard-page user control that declares its child controls and
' private state fields and releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAngebotKopf_edit
    Inherits BaseWizzardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Managed components are freed only on explicit disposal, not during finalization, and
        ' only if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base control still cleans up.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents ucdDatumBis As ObraBex.ucDate
    Friend WithEvents ucdDatumVon As ObraBex.ucDate
    Friend WithEvents uchStatus As ObraBex.ucHelp
    Friend WithEvents uccFreiCheck3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiCheck1 As ObraBex.ucCheckbox
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchAuftrag_Kopf As ObraBex.ucHelp

    Private ID_Kopf As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean
    Private bolNew As Boolean
    Private bolWeiter As Boolean
    Private bolLoad As Boolean
    Private IstNetto As Boolean
    ''' <summary>
    ''' ReadOnly, so it can only be set in a constructor or initializer and otherwise stays False.
    ''' </summary>
    Private ReadOnly isWizard As Boolean

End Class
