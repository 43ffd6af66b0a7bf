' Holds the shared state of one wizard step page and relays step events to the host that
' subscribes to them. A step reports its result through OnWizzardStepCompleted, which updates
' CanNext before raising WizzardStepCompleted, so handlers already see the new flag;
' OnAddCotrolToWizard and OnButtonNextClick only raise their events. The string properties and
' Page are plain storage, marked Hidden so the designer does not write their values into generated
' code.
Partial Public Class BaseWizzardPage
#Region "Class Implementation"

  Public Delegate Sub OnAddToWizardEventHandler()
  Public Delegate Sub OnGoNextStepWizardEventHandler()
  Public Event WizzardStepCompleted As WizzardStepEventHandler
  Public Event OnAddToWizard As OnAddToWizardEventHandler
  Public Event OnGoNextStepWizard As OnGoNextStepWizardEventHandler

  Private isCompleted As Boolean
  Private isEditing As Boolean
  Public Overridable Sub OnWizzardStepCompleted(uc As System.Windows.Forms.UserControl, completed As Boolean)
    ' Setting CanNext first means WizzardStepCompleted handlers read the updated value, and a true
    ' value also clears InEditMode.
    CanNext = completed
    RaiseEvent WizzardStepCompleted(uc, completed)
  End Sub
  Public Sub OnAddCotrolToWizard()
    RaiseEvent OnAddToWizard()
  End Sub
  Public Sub OnButtonNextClick()
    RaiseEvent OnGoNextStepWizard()
  End Sub

  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property CanNext() As Boolean
    Set(ByVal value As Boolean)
      isCompleted = value
      ' Completing a step ends editing, but false leaves isEditing untouched, e.g. InEditMode True
      ' followed by CanNext False keeps InEditMode True.
      If isCompleted Then isEditing = False
    End Set
    Get
      Return isCompleted
    End Get
  End Property

  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property InEditMode() As Boolean
    Set(ByVal value As Boolean)
      isEditing = value
    End Set
    Get
      Return isEditing
    End Get
  End Property

  ''' <summary>
  ''' Starts as an empty string, so the getter returns Nothing only if Nothing is assigned.
  ''' </summary>
  Private _retValue As String = ""
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property ReturnValue() As String
    Set(ByVal value As String)
      _retValue = value
    End Set
    Get
      Return _retValue
    End Get
  End Property

  Private _controlName As String = ""
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property UcName() As String
    Set(ByVal value As String)
      _controlName = value
    End Set
    Get
      Return _controlName
    End Get
  End Property

  Private _caption As String = ""
  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property Caption() As String
    Set(ByVal value As String)
      _caption = value
    End Set
    Get
      Return _caption
    End Get
  End Property

  Private _page As DevExpress.XtraBars.Navigation.NavigationPage

  <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property Page() As DevExpress.XtraBars.Navigation.NavigationPage
    Set(ByVal value As DevExpress.XtraBars.Navigation.NavigationPage)
      _page = value
    End Set
    Get
      Return _page
    End Get
  End Property

#End Region
End Class
