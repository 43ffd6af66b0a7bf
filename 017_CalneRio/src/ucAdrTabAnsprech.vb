' Designer-generated part of a DevExpress user control that implements IAdrTabControls, declaring
' its grid view, help control, SVG image sets, per-address state fields and the interface's
' events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabAnsprech
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing until the designer adds a component, so it is checked before
        ' disposing, and only on an explicit Dispose call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the control and its children are released even
        ' without components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvAnsprch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uchTyp As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    Private _AdrTab As String
    Private _IsChanged As Boolean

    ''' <summary>
    ''' These events are Private, so outside code can subscribe only through an IAdrTabControls
    ''' reference.
    ''' </summary>
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Private Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Private frmParameter As C_AdrFormParameter
    Private colString As Collection
End Class
