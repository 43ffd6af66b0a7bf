' Contract for a tab control bound to a record by IdHabKopf. Host code calls Run, then drives
' editing through the Action methods, and listens for save, cancel, close and custom-action
' events.
Imports LanreTo

Public Interface IHabTabControls

    Property IdHabKopf As Integer
    Property IsReadOnly As Boolean
    Property HabTab As String
    ReadOnly Property IsChanged As Boolean
    ReadOnly Property IsEditMode As Boolean
    ReadOnly Property IdItem As Integer

    Event OnButtonCancelEditClick()
    Event OnButtonCloseClick()
    Event OnButtonSaveClick(pIdItem As Integer)
    Event OnCustomAction As DataAction
    Sub Run()
    ''' <summary>
    ''' Returns a Boolean, so the host can decide from its result whether the tab may close.
    ''' </summary>
    Function Closing() As Boolean
    Function RefreshData(pIdItem As Integer) As DataTable
    Sub ValueData()
    Sub EnableButtons(Value As Boolean)
    Function ActionSave() As Integer
    Function ActionEdit(isNew As Boolean) As Boolean
    Function ActionDelete() As Boolean
    Sub ActionEditCancel()

End Interface
