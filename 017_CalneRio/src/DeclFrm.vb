''' <summary>
''' Declares two contracts. The first is for an address-tab editing control: a host drives it
''' through Run, RefreshData, the Action methods and EnableButtons, and hears back through its
''' button and custom-action events. The second is for a source that loads, creates, validates,
''' saves and deletes T_TableItemUni records.
''' </summary>
Public Interface IAdrTabControls

    Event OnButtonCloseClick()
    Event OnButtonCancelEditClick()
    Event OnButtonSaveClick(pIdItem As Integer)
    ''' <summary>
    ''' This event is declared with a delegate type, so handlers must match the signature of
    ''' LanreTo.DataAction.
    ''' </summary>
    Event OnCustomAction As LanreTo.DataAction
    Sub Run()
    Function Closing() As Boolean
    Sub RefreshData(pIdItem As Integer)
    Sub ValueData()
    Sub EnableButtons(Value As Boolean)
    ''' <summary>
    ''' ActionSave returns an Integer, and OnButtonSaveClick carries an Integer item id alongside
    ''' it.
    ''' </summary>
    Function ActionSave() As Integer
    Function ActionEdit(isNew As Boolean) As Boolean
    Function ActionDelete() As Boolean
    Sub ActionEditCancel()

    ''' <summary>
    ''' Hidden stops the Windows Forms designer from writing this property's value into a form's
    ''' generated code, so it is set only at run time.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property IdAdr() As Integer

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property IsReadOnly() As Boolean

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Property AdrTab As String

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    ReadOnly Property IsChanged As Boolean

    ReadOnly Property IsEditMode As Boolean

    ReadOnly Property IdItem As Integer

End Interface

Public Interface ITableItemUni
    Function LoadItems() As IList(Of T_TableItemUni)
    Function CreteNew() As T_TableItemUni
    ''' <summary>
    ''' Valid and Save both take IsNewItem, so a new item and an existing one can be checked and
    ''' stored differently.
    ''' </summary>
    Function Valid(item As T_TableItemUni, IsNewItem As Boolean) As ValidItemInfo
    Function Save(item As T_TableItemUni, IsNewItem As Boolean) As Integer
    Function Delete(id As Integer) As Boolean
End Interface
