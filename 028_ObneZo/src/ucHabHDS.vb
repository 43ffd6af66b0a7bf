Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer placed no non-visual components. On the
        ' finalizer path (disposing False), managed objects must not be touched, so both
        ' conditions are needed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so that the base XtraUserControl also releases its window handle
        ' and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Interface Variables

    ' Dataaccess and Parameter Instance
    Private frmParameter As C_HabFormParameter

    ' Controlldaten
    Private AclID As Integer

    ' Zeichfolgen
    Private ColString As Microsoft.VisualBasic.Collection
    ' Klassen
    Private clItemHDS As C_ItemHDS
    Private cl_Menge As c_HAB_UFakt
    Private cl_HabDll As WfpTimber.TimberCalculator
    ' Datentabellen
    Private dtCursor As DataTable
    Private dtFelder As DataTable
    ' Zeichenfolgen
    Private strfelder As String
    ' Höhen
    Private drVarHoehen As DataRow
    Private dtHoehen As DataTable
    Private dtHabHoehen As DataTable

    Private WithEvents uctFreiText2Hab As WfpTextEdit
    Private WithEvents uctFreiText1Hab As WfpTextEdit
    Private WithEvents uchRelTable5Hab As WfpHelpEdit
    Private WithEvents uchRelTable4Hab As WfpHelpEdit
    Private WithEvents uchRelTable3Hab As WfpHelpEdit
    Private WithEvents uchRelTable2Hab As WfpHelpEdit
    Private WithEvents uchRelTable1Hab As WfpHelpEdit

    Private _dtSource As DataTable

    ''' <summary>
    ''' These events are declared with Implements so that a parent holding only an IHabTabControls
    ''' reference can subscribe to close, cancel and save without knowing this concrete tab type.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    ''' <summary>
    ''' Unlike the three button events, this event's signature comes from the LanreTo.DataAction
    ''' delegate. Changing that delegate changes what every subscriber must accept.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

    ' Neue FM Tables vom SAP
    Private alFM As ArrayList

End Class
