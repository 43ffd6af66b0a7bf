<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabQuasator
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from a finalizer, where other managed objects must not be
        ' touched. components stays Nothing when no component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the child controls and the window handle, so it runs last, after
        ' the owned components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvQuasator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucGMapData As ZenroRa.ucGMap
    Friend WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiQGIS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tgsShowMapWO As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Fields"
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _AdrTab As String
    Private _IsChanged As Boolean

    ''' <summary>
    ''' These events are Private but implement IAdrTabControls, so a host can subscribe only through
    ''' an IAdrTabControls reference, not through a ucAdrTabQuasator reference.
    ''' </summary>
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Private Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Private frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection indexes from 1, not 0, and can also look items up by string
    ''' key.
    ''' </summary>
    Private colString As Collection

#End Region

End Class
