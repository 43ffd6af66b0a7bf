' Holds the constructor and ID properties of the address documents tab: construction stores the
' form parameter and a read-only flag from rights, IdAdr carries the address key, and IdItem reads
' the focused grid row's ID.
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports LanviVo
Imports LanreTo


Partial Public Class ucAdrTabDokumente
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The rights check runs once, so a later rights change does not update this control.
        _IsReadOnly = LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_DOKUMENTE")
    End Sub

    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes an address ID into
    ''' generated code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            IdAdr = _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    Public ReadOnly Property IdItem() As Integer Implements IAdrTabControls.IdItem
        Get
            If gvDokumente.FocusedRowHandle >= 0 Then
                ' Prefixing "0" turns an empty or DBNull ID into 0, while "42" becomes "042" and
                ' converts to 42.
                IdItem = CInt("0" & gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle)("ID").ToString)
            Else
                IdItem = 0
            End If
        End Get
    End Property

End Class
