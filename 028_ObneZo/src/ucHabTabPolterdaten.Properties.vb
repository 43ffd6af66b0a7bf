' Implements the tab-control contract for a DevExpress user control. It stores the header ID, the
' item ID, the tab name and the read-only and changed flags. It forwards the header ID to objGrid,
' objPolter and objMap, and the item ID to objMap. Edit mode and the new-item state are read from
' toolbar buttons. On the first load, the focus moves to the save-and-close button for two action
' names.
Option Explicit On
Option Infer Off
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ValvaLia
Partial Public Class ucHabTabPolterdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    ''' <summary>
    ''' Stores the form parameters after InitializeComponent; the IsReadOnly getter reads them, so
    ''' they must not be Nothing when it runs.
    ''' </summary>
    Public Sub New(pfrmParameter As C_HabFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameter = pfrmParameter

    End Sub


#Region "Declarations"
    Private _Id_HabKopf As Integer = 0
    Private _IdPolter As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""
    Dim isLoad As Boolean = True
    Private _initialized As Boolean = False
#End Region


    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        ' The flag limits the focus step to the first load, even if OnLoad is raised again.
        If Not _initialized Then
            _initialized = True

            If _ActionName <> "" Then
                Select Case _ActionName
                    Case "NEW_HDS", "EDIT_HDS"
                        Call C_Focus.SetFocus(Me, bbiSpeichernClose)
                End Select

            End If

        End If
    End Sub

#Region "Public Properties"
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IdHabKopf() As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(ByVal value As Integer)
            _Id_HabKopf = value
            ' Only objGrid is tested for Nothing; once it exists, objPolter and objMap are used
            ' too, and before that the ID is only kept in the field.
            If Not objGrid Is Nothing Then
                objGrid.IdHabKopf = _Id_HabKopf
                objPolter.IdHabKopf = _Id_HabKopf
                objMap.IdHabKopf = _Id_HabKopf
            End If
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IsReadOnly() As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' True if either the form-wide flag or this tab's own flag is set, so setting False
            ' here cannot override a read-only form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property HabTab() As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(ByVal value As String)
            _TabName = value
        End Set
    End Property

    Public ReadOnly Property IsChanged() As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode() As Boolean Implements IHabTabControls.IsEditMode
        Get
            ' Edit mode is taken from whether the save button is enabled, not from a separate
            ' flag.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    Public ReadOnly Property IdItem() As Integer Implements IHabTabControls.IdItem
        Get
            ' While the new button's Tag is "NEW", callers get 0 instead of the last stored ID.
            If bbiNeu.Tag = "NEW" Then
                Return 0
            Else
                Return _IdPolter
            End If
        End Get
    End Property

    Private Property IdPolter() As Integer
        Get
            Return _IdPolter
        End Get
        Set(value As Integer)
            _IdPolter = value
            ' Each change of the ID is pushed to objMap, so objMap must exist before this setter
            ' is used.
            objMap.IdItem = _IdPolter
        End Set
    End Property
#End Region


#Region "Events & Delegates"

#End Region


End Class
