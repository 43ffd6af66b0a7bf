' A DevExpress user control for the Losdaten tab that reports its state to a host through
' IHabTabControls. The constructor stores the C_HabFormParameter, which the read-only check
' depends on. The header id is passed down to ucLos. Edit mode is read from whether the save
' button is enabled. The current item id comes from the focused grid row. OnLoad runs its logic
' once and moves focus to the save-and-close button for the NEW_HDS and EDIT_HDS actions.
Imports DevExpress.XtraBars
Imports ValvaLia
'**************************************************************************************************
'*** ucHabTabLosdaten: Losdaten
'**************************************************************************************************
Partial Public Class ucHabTabLosdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

#Region "Steuerelemente"
    ''' <summary>
    ''' Declared WithEvents so that handlers with Handles clauses can bind to the popup menu's
    ''' events.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
#End Region

#Region "Variablendeklaration"
    ''' <summary>
    ''' Starts at 0 until the host sets IdHabKopf, whose setter also pushes the value to ucLos.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""
    ''' <summary>
    ''' Guards OnLoad so that its focus logic runs only on the first load.
    ''' </summary>
    Private _initialized As Boolean = False

    Private bolGesperrtLos As Boolean = False
    Private bolFreigabenLos As Boolean = False

    'Anzeigen der Losdaten als Liste oder Form
    Private isLoad As Boolean = True
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The parameter object is stored after InitializeComponent, and the IsReadOnly getter reads
    ''' it.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_HabFormParameter)
        MyBase.New()

        'The following call is required by the component designer.
        InitializeComponent()

        'Forms MUST be passed to the control
        Me.frmParameter = pfrmParameter

        'Add any initialization after InitializeComponent() call.
    End Sub
#End Region

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        'This code will only run once, when the control is added to a form
        If Not _initialized Then
            ' The flag is set before the action check, so a later OnLoad call skips the whole
            ' block.
            _initialized = True
            ' An empty action name skips focus handling entirely.
            If _ActionName <> "" Then
                Select Case _ActionName
                    Case "NEW_HDS", "EDIT_HDS"
                        ' Only these two action names move focus to bbiSpeichernClose, and any
                        ' other name leaves focus where it is.
                        C_Focus.SetFocus(Me, bbiSpeichernClose)
                End Select
            End If
        End If
    End Sub

#Region "Properties"
    '*************************************************************************
    '* IdHabKopf
    '*************************************************************************
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
            ' Forwarding keeps the nested ucLos on the same header record as this tab.
            ucLos.IdHabKopf = _Id_HabKopf
        End Set
    End Property

    '*************************************************************************
    '* ReadOnly
    '*************************************************************************
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' The getter is true if either flag is set. For example, IsReadOnlyMain True and
            ' _IsReadOnly False gives True, so setting IsReadOnly to False cannot unlock the tab
            ' while the main form is read-only.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    '*************************************************************************
    '* TabName
    '*************************************************************************
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(value As String)
            _TabName = value
        End Set
    End Property

    '*************************************************************************
    '* IsChanged
    '*************************************************************************
    Public ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    '*************************************************************************
    '* IsEditMode
    '* Status ob Datensatz bearbeitet wird
    '*************************************************************************
    Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            ' Edit mode is inferred from the UI rather than from a stored field, so it follows
            ' whatever code enables or disables bbiSpeichern.
            Return Me.bbiSpeichern.Enabled
        End Get
    End Property

    '*************************************************************************
    '* IdItem
    '*************************************************************************
    Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            ' A Tag of "NEW" on the new button marks an unsaved new record, which has no id yet,
            ' so 0 is returned.
            If (Me.bbiNeu.Tag = "NEW") Then
                Return 0
            Else
                With Me.gvLosdaten
                    ' A negative row handle means no data row is focused, for example in an empty
                    ' grid, so 0 is returned.
                    If (.FocusedRowHandle >= 0) Then
                        ' Prefixing "0" lets an empty ID string still convert to an Integer. For
                        ' example, "0" & "42" gives "042", which becomes 42, while an empty value
                        ' gives "0", which becomes 0.
                        Return "0" & .GetDataRow(.FocusedRowHandle).Item("ID").ToString
                    Else
                        Return 0
                    End If
                End With
            End If
        End Get
    End Property
#End Region

#Region "Events"
    '*************************************************************************
    '* ClickEvent Close-Button (Bubble-UP Event)
    '*************************************************************************

    '*************************************************************************
    '* ClickEvent CancelEdit-Button (Bubble-UP Event)
    '*************************************************************************

    '*************************************************************************
    '* ClickEvent Save-Button (Bubble-UP Event)
    '*************************************************************************

    '*************************************************************************
    '* OnCustomAction
    '*************************************************************************

#End Region

End Class
