' Exposes this DevExpress tab control's IHabTabControls state and drives its loading. The
' constructor stores the form parameter object, which later supplies the header id, the item id
' and the main read-only flag, so Run depends on it. Run sets IdHabKopf from that object before
' calling ValueData and RefreshData, then enables the buttons. When LoadUctDX returns True for the
' six grids, Run also fits the columns of each matching view.
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position

Partial Public Class ucHabTabFHPdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Private _Id_HabKopf As Integer = 0

    Private _IsReadOnly As Boolean = False
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""

#Region "Tab Steuerung"

#Region "Events"

#End Region

#Region "Eigenschaften"
    ''' <summary>
    ''' frmParameter is stored right after InitializeComponent because IsReadOnly and Run both read
    ''' it.
    ''' </summary>
    Public Sub New(pfrmParameter As C_HabFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
    End Sub
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf() As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(ByVal value As Integer)
            _Id_HabKopf = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly() As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Or makes the tab read-only when either the main form flag or the local flag is True,
            ' so setting False here cannot override a read-only main form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property HabTab() As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(ByVal value As String)
            _TabName = value
        End Set
    End Property

    ReadOnly Property IsChanged() As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' IdItem returns the header id, not frmParameter.ID_Item, which Run passes to RefreshData.
    ''' </summary>
    ReadOnly Property IdItem() As Integer Implements IHabTabControls.IdItem
        Get
            Return IdHabKopf
        End Get
    End Property


#End Region

#Region "Methoden"

    Public Sub Run() Implements IHabTabControls.Run

        LoadFormStrings(Me, "ucHabTabFHPdaten", True)

        ' The header id is set before ValueData and RefreshData run.
        IdHabKopf = frmParameter.ID_HabKopf
        ValueData()

        RefreshData(frmParameter.ID_Item)

        EnableButtons(True)

        If LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcJALVEVIA_ESTPRO_POS,
                                                            gcJALVEVIA_KA,
                                                            gcJALVEVIA_KFR,
                                                            gcJALVEVIA_KKU,
                                                            gcJALVEVIA_KLI,
                                                            gcJALVEVIA_SUPRO}) Then

            ' Column widths are fitted only after LoadUctDX returns True for the grid array.
            gvJALVEVIA_ESTPRO_POS.BestFitColumns()
            gvJALVEVIA_KA.BestFitColumns()
            gvJALVEVIA_KFR.BestFitColumns()
            gvJALVEVIA_KKU.BestFitColumns()
            gvJALVEVIA_KLI.BestFitColumns()
            gvJALVEVIA_SUPRO.BestFitColumns()
        End If

    End Sub

#End Region

#End Region

End Class
