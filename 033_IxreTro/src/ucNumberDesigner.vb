' Provides design-time smart-tag editing for the ucNumber control in the Windows Forms designer,
' along with a small argument class that holds a prior value and a cancel flag. ucNumberDesigner
' builds one action list on first request, wrapping the control being designed. The getters of
' ucNumberActionList read ucNumber members directly, while its setters go through TypeDescriptor
' property descriptors so that the designer is notified of each change. GetSortedActionItems then
' lists those wrapper properties by name to form the panel.
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design

''' <summary>
''' Holds the value from before a change together with a writable Cancel flag that starts as False;
''' it does not inherit from EventArgs.
''' </summary>
Public Class ValueEventArgs
    Private ReadOnly _oldValue As String
    Private _Cancel As Boolean

    Property Cancel As Boolean
        Get
            Return _Cancel
        End Get
        Set(value As Boolean)
            _Cancel = value
        End Set
    End Property
    ''' <summary>
    ''' The old value is fixed at construction and exposed only through the read-only oldValue
    ''' property.
    ''' </summary>
    Sub New(pOldValue As String)
        _oldValue = pOldValue
    End Sub
    ReadOnly Property oldValue As String
        Get
            Return _oldValue
        End Get
    End Property
End Class

Public Class ucNumberDesigner
    Inherits ControlDesigner

    Private _actionListCollection As DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists As DesignerActionListCollection
        Get
            ' The list is created on the first read and cached, so every later read returns the
            ' same collection and the same action list over Me.Control.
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

    Private ReadOnly txt As ucNumber

    Public Sub New(component As IComponent)
        MyBase.New(component)
        ' DirectCast throws if the component is not a ucNumber, so this list can only serve that
        ' control.
        txt = DirectCast(component, ucNumber)
    End Sub

    ''' <summary>
    ''' Resolves a property of txt by name at run time; an unknown or misspelled name throws
    ''' ArgumentException instead of returning Nothing.
    ''' </summary>
    Private Function GetPropertyByName(ByVal propName As String) As PropertyDescriptor
        Dim prop As PropertyDescriptor
        prop = TypeDescriptor.GetProperties(txt)(propName)
        If prop Is Nothing Then
            Throw New ArgumentException("Invalid property.", propName)
        Else
            Return prop
        End If
    End Function


    Public Property Caption As String
        Get
            Return txt.ValueCaption
        End Get
        Set(ByVal value As String)
            ' Writing through the descriptor rather than assigning txt.ValueCaption directly lets
            ' the designer record and serialize the change.
            GetPropertyByName("ValueCaption").SetValue(txt, value)
        End Set
    End Property

    Public Property Text As String
        Get
            Return txt.Value
        End Get
        Set(ByVal value As String)
            ' Text maps to the control's Value property, not to its inherited Text.
            GetPropertyByName("Value").SetValue(txt, value)
        End Set
    End Property

    Public Property Required As Boolean
        Get
            Return txt.ValueRequired
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueRequired").SetValue(txt, value)
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return txt.ValueLock
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueLock").SetValue(txt, value)
        End Set
    End Property

    Public Property Size As Integer
        Get
            Return txt.ValueSize
        End Get
        Set(ByVal value As Integer)
            ' Size maps to the Integer ValueSize, not to the control's inherited Size.
            GetPropertyByName("ValueSize").SetValue(txt, value)
        End Set
    End Property

    Public Property DecimalPlaces As Integer
        Get
            Return txt.ValueDecimal
        End Get
        Set(ByVal value As Integer)
            GetPropertyByName("ValueDecimal").SetValue(txt, value)
        End Set
    End Property
    Public Property Prefix As Boolean
        Get
            Return txt.ValuePrefix
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValuePrefix").SetValue(txt, value)
        End Set
    End Property
    Public Property Minus As Boolean
        Get
            Return txt.ValueMinus
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueMinus").SetValue(txt, value)
        End Set
    End Property
    Public Property SizeLong As Boolean
        Get
            Return txt.ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueSizeLong").SetValue(txt, value)
        End Set
    End Property

    Public Property ThousandSeparator As Boolean
        Get
            Return txt.ValueThousandSeparator
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueThousandSeparator").SetValue(txt, value)
        End Set
    End Property

    ''' <summary>
    ''' The first argument of each property item must match a public property name of this class,
    ''' because the panel binds to it by name. Items whose category is "Format" are grouped under
    ''' the "Format" header, and the four items with an empty category appear above it.
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As System.ComponentModel.Design.DesignerActionItemCollection
        Dim items As New DesignerActionItemCollection From {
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
        ' A new collection is built on every call rather than cached.
        Return items
    End Function
End Class
