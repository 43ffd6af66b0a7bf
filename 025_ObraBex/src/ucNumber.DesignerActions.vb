' Supplies the Windows Forms designer smart-tag panel for the ucNumber control. ucNumberDesigner
' gives the designer one cached action list built around its control. ucNumberActionList exposes
' wrapper properties that read the control's members directly but write them through
' TypeDescriptor property descriptors. GetSortedActionItems lays those wrappers out in the panel,
' with the number-format options grouped under one header.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

Public Class ucNumberDesigner
    Inherits ControlDesigner

    Private _actionListCollection As DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
        Get
            ' The list is built on the first request and reused afterwards, so the panel keeps
            ' binding to the same ucNumberActionList instance.
            If _actionListCollection Is Nothing Then
                _actionListCollection = New DesignerActionListCollection From {
                    New ucNumberActionList(Me.Control)
                }
            End If
            Return _actionListCollection
        End Get
    End Property
End Class

Friend Class ucNumberActionList
    Inherits DesignerActionList
    ''' <summary>
    ''' Set once in the constructor; DirectCast throws if the component handed in is not a ucNumber.
    ''' </summary>
    Private ReadOnly txt As ucNumber

    Public Sub New(ByVal component As IComponent)
        MyBase.New(component)
        txt = DirectCast(component, ucNumber)
    End Sub

    ''' <summary>
    ''' The lookup is by string, so a name that matches no property of the control, such as a
    ''' misspelled or renamed one, raises ArgumentException only when a setter runs, not at compile
    ''' time.
    ''' </summary>
    Private Function GetPropertyByName(propName As String) As PropertyDescriptor
        Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(txt)(propName)
        If prop Is Nothing Then Throw New ArgumentException("Invalid property.", propName)
        Return prop
    End Function

    Public Property Caption As String
        Get
            Return txt.ValueCaption
        End Get
        Set(value As String)
            ' Writing through the PropertyDescriptor instead of assigning the property directly
            ' lets the designer see the change, so it can be undone and serialized. Every setter
            ' below uses the same pattern.
            GetPropertyByName("ValueCaption").SetValue(txt, value)
        End Set
    End Property

    Public Property Text As String
        Get
            Return txt.Value
        End Get
        Set(value As String)
            ' The panel's Text entry edits the control's Value property, not the control's
            ' inherited Text.
            GetPropertyByName("Value").SetValue(txt, value)
        End Set
    End Property

    Public Property Required As Boolean
        Get
            Return txt.ValueRequired
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueRequired").SetValue(txt, value)
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return txt.ValueLock
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueLock").SetValue(txt, value)
        End Set
    End Property

    Public Property Size As Integer
        Get
            Return txt.ValueSize
        End Get
        Set(value As Integer)
            GetPropertyByName("ValueSize").SetValue(txt, value)
        End Set
    End Property

    Public Property DecimalPlaces As Integer
        Get
            Return txt.ValueDecimal
        End Get
        Set(value As Integer)
            GetPropertyByName("ValueDecimal").SetValue(txt, value)
        End Set
    End Property

    Public Property Prefix As Boolean
        Get
            Return txt.ValuePrefix
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValuePrefix").SetValue(txt, value)
        End Set
    End Property

    Public Property Minus As Boolean
        Get
            Return txt.ValueMinus
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueMinus").SetValue(txt, value)
        End Set
    End Property

    Public Property SizeLong As Boolean
        Get
            Return txt.ValueSizeLong
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueSizeLong").SetValue(txt, value)
        End Set
    End Property

    Public Property ThousandSeparator As Boolean
        Get
            Return txt.ValueThousandSeparator
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueThousandSeparator").SetValue(txt, value)
        End Set
    End Property

    ''' <summary>
    ''' The first argument of each DesignerActionPropertyItem must equal the name of a property of
    ''' this class, because the panel binds to it by name. Items that share the "Format" category
    ''' are shown together under the header item that carries that category.
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
        Dim items As New DesignerActionItemCollection() From {
            New DesignerActionPropertyItem("Caption", "Caption", "", "Gets or sets the Text of the customTextBox."),
            New DesignerActionPropertyItem("Text", "Text", "", "Gets or sets the Text of the customTextBox."),
            New DesignerActionPropertyItem("Required", "Required", "", "Gets or sets the Format of the customTextBox."),
            New DesignerActionPropertyItem("Locked", "Locked", "", "Gets or sets the Format of the customTextBox."),
            New DesignerActionHeaderItem("Format of number", "Format"),
            New DesignerActionPropertyItem("Size", "Size", "Format"),
            New DesignerActionPropertyItem("DecimalPlaces", "Decimal places", "Format"),
            New DesignerActionPropertyItem("Prefix", "Prefix 0", "Format"),
            New DesignerActionPropertyItem("Minus", "Alow Minus", "Format"),
            New DesignerActionPropertyItem("ThousandSeparator", "Is Thousand Separator", "Format"),
            New DesignerActionPropertyItem("SizeLong", "Max width of textbox ", "Format")
        }
        ' The order of the collection is the order in which the entries appear in the panel.
        Return items
    End Function

End Class
