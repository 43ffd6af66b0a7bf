Imports DevExpress.Utils.Menu
Imports GalleZa
Imports LanreTo
Imports DevExpress.XtraBars.Ribbon
Imports ValvaLia.Frm


''' <summary>
''' usercontrol für Anzeige Rundholzdaten (Grid)
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    'UserControl1 überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call. A finalizer call arrives with
        ' disposing False, and other managed objects must not be touched then. The container can
        ' be Nothing when no component was ever added to it, so the check guards that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in both branches so the base control always releases its window handle and
        ' child controls. Moving it inside the If would skip that cleanup on the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bbiVersandMailDruckBckg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEUDR_New As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVermDokument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHabZertFill As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNatural As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The second special-actions group is its own field. Commands placed in it are not reached
    ''' through rpgSpecialAktionen.
    ''' </summary>
    Friend WithEvents rpgSpecialAktionen2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' These references are Nothing until they are assigned. Any code that runs before that
    ''' assignment must check for Nothing.
    ''' </summary>
    Private frmParameter As C_HabFormParameter
    Private lHabArt As List(Of DevExpress.XtraBars.BarCheckItem)
    Private cl_ColumnCaptionHab As C_ColumnCaptionHab
    Private colString As Collection

    ''' <summary>
    ''' The Implements clauses bind these events to IHabTabControls, so a host that holds only the
    ''' interface can still subscribe. Each declaration must keep the exact delegate type the
    ''' interface names, or the class no longer satisfies the interface.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    ''' <summary>
    ''' This event takes its delegate type from LanreTo.DataAction rather than a nested
    ''' IHabTabControls handler type, so any change to that delegate's signature also changes this
    ''' event.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

End Class
