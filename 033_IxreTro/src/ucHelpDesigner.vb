''' <summary>
''' Supplies the smart-tag panel for ucHelp controls in the Windows Forms designer. The designer
''' builds one action list that wraps its control. That list's properties read the control directly
''' but write through PropertyDescriptor.SetValue, so the designer is notified of each change.
''' GetSortedActionItems chooses which of those properties the panel shows and groups them under
''' headers.
''' </summary>
Public Class ucHelpDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner

    ''' <summary>
    ''' Created on the first ActionLists read and returned unchanged afterwards, so the panel keeps
    ''' a single action list per designer.
    ''' </summary>
    Private _actionListCollection As System.ComponentModel.Design.DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists() As System.ComponentModel.Design.DesignerActionListCollection
        Get
            If (Me._actionListCollection Is Nothing) Then
                Me._actionListCollection = New System.ComponentModel.Design.DesignerActionListCollection()
                Me._actionListCollection.Add(New ucHelpActionList(Me.Control))
            End If
            Return Me._actionListCollection
        End Get
    End Property
End Class

Friend Class ucHelpActionList
    Inherits System.ComponentModel.Design.DesignerActionList

    ''' <summary>
    ''' The component passed to the constructor, cast to ucHelp; the cast throws for any other
    ''' component type.
    ''' </summary>
    Private ReadOnly txt As ucHelp
    Private ReadOnly designerActionSvc As System.ComponentModel.Design.DesignerActionUIService ' DesignerActionUIService

    Public Sub New(ByVal pComponent As System.ComponentModel.IComponent)
        MyBase.New(pComponent)
        Me.txt = CType(pComponent, ucHelp)
        ' Fetched once at construction; SizeLong uses it to redraw the panel after it changes
        ' LongVisible behind the user's back.
        Me.designerActionSvc = CType(GetService(GetType(System.ComponentModel.Design.DesignerActionUIService)), System.ComponentModel.Design.DesignerActionUIService)
    End Sub

    ''' <summary>
    ''' Resolves a property of the wrapped control by name and throws ArgumentException carrying
    ''' that name when it is not found, so a misspelled name fails in the setter that uses it.
    ''' </summary>
    Private Function GetPropertyByName(ByVal pPropertyName As String) As System.ComponentModel.PropertyDescriptor

        Dim prop As System.ComponentModel.PropertyDescriptor

        prop = System.ComponentModel.TypeDescriptor.GetProperties(Me.txt)(pPropertyName)

        If prop Is Nothing Then
            Throw New ArgumentException("Invalid property.", pPropertyName)
        Else
            GetPropertyByName = prop
        End If
    End Function

    Public Property Caption() As String
        Get
            Return Me.txt.ValueCaption
        End Get
        Set(ByVal value As String)
            Me.GetPropertyByName("ValueCaption").SetValue(Me.txt, value)
        End Set
    End Property

    Public Property Text() As String
        Get
            Return Me.txt.Value
        End Get
        Set(ByVal value As String)
            Me.GetPropertyByName("Value").SetValue(Me.txt, value)
        End Set
    End Property

    Public Property TextLong() As String
        Get
            Return Me.txt.ValueLong
        End Get
        Set(ByVal value As String)
            ' An empty entry is stored as "?"; in VB a Nothing value also equals "", so clearing
            ' the field leaves "?" on the control.
            Me.GetPropertyByName("ValueLong").SetValue(Me.txt, IIf(value = "", "?", value))
        End Set
    End Property

    Public Property Required() As Boolean
        Get
            Return Me.txt.ValueRequired
        End Get
        Set(ByVal value As Boolean)
            Me.GetPropertyByName("ValueRequired").SetValue(Me.txt, value)
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return Me.txt.ValueLock
        End Get
        Set(ByVal value As Boolean)
            Me.GetPropertyByName("ValueLock").SetValue(Me.txt, value)
        End Set
    End Property

    Public Property LongVisible() As Boolean
        Get
            Return Me.txt.ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            ' While ValueSizeLong is on, any request is turned into False, so the two options are
            ' never both on.
            If Me.txt.ValueSizeLong Then value = False
            Me.GetPropertyByName("ValueLongVisible").SetValue(Me.txt, value)
        End Set
    End Property

    Public Property SizeLong() As Boolean
        Get
            Return Me.txt.ValueSizeLong
        End Get
        Set(ByVal value As Boolean)

            ' ValueSizeLong is written before LongVisible is cleared, so the LongVisible setter's
            ' own check would agree with the result.
            Me.GetPropertyByName("ValueSizeLong").SetValue(Me.txt, value)
            ' Only switching on has a side effect; switching off leaves ValueLongVisible as it
            ' was.
            If value Then
                Me.GetPropertyByName("ValueLongVisible").SetValue(Me.txt, False)
                ' Without the refresh, the open panel would keep showing the old LongVisible
                ' value.
                designerActionSvc.Refresh(Me.txt)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Has no setter, so the panel can show the object but cannot replace it on the control.
    ''' </summary>
    Public ReadOnly Property ValueColData() As dtCollection
        Get
            Return Me.txt.ValueColData
        End Get
    End Property

    ''' <summary>
    ''' The first argument of each item must match a property name of this class exactly, because
    ''' the panel binds to it by name. The first five items carry no category; the last three are
    ''' grouped under "Format".
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As System.ComponentModel.Design.DesignerActionItemCollection
        Dim items As New System.ComponentModel.Design.DesignerActionItemCollection()
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("Caption", "Caption", "", "Gets or sets the Text of the customTextBox."))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("Text", "Text", "", "Gets or sets the Text of the customTextBox."))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("TextLong", "Long", "", "Gets or sets the Text of the customTextBox."))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("Required", "Required", "", "Gets or sets the Format of the customTextBox."))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("Locked", "Locked", "", "Gets or sets the Format of the customTextBox."))

        ' This header gathers every item whose category argument is "Format".
        items.Add(New System.ComponentModel.Design.DesignerActionHeaderItem("Format of help", "Format"))

        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("ValueColData", "TableRows", "Format"))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("LongVisible", "LongVisible", "Format"))
        items.Add(New System.ComponentModel.Design.DesignerActionPropertyItem("SizeLong", "Max width of textbox ", "Format"))
        Return items

    End Function
End Class
