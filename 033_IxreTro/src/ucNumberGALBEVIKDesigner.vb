' Supplies the Windows Forms design-time smart-tag panel for a ucNumberGALBEVIK control. The
' designer builds one action list around the control it designs, and that list exposes nine
' editable properties. Each property's getter reads the matching control member directly, and each
' setter writes through a TypeDescriptor property descriptor. GetSortedActionItems then names
' those properties and arranges them in the panel.
Imports System.ComponentModel
Imports System.ComponentModel.Design

Public Class ucNumberGALBEVIKDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner
    ''' <summary>
    ''' Cache that is filled on first access and reused, so every later request returns the same
    ''' list bound to the same control.
    ''' </summary>
    Dim _actionListCollection As DesignerActionListCollection
    Public Overrides ReadOnly Property ActionLists() As DesignerActionListCollection
        Get
            ' Lazy creation, because the designed control is only reachable through Me.Control
            ' once the designer has been initialized.
            If _actionListCollection Is Nothing Then
                _actionListCollection = New DesignerActionListCollection()
                _actionListCollection.Add(New ucNumberActionListGALBEVIK(Me.Control))

            End If

            Return _actionListCollection

        End Get

    End Property

End Class

Class ucNumberActionListGALBEVIK
    Inherits DesignerActionList

    Private ReadOnly txt As ucNumberGALBEVIK
    Sub New(ByVal component As System.ComponentModel.IComponent)
        MyBase.New(component)
        ' A component that is not a ucNumberGALBEVIK makes this cast throw.
        txt = CType(component, ucNumberGALBEVIK)
    End Sub
    ''' <summary>
    ''' Looks the name up in the control's TypeDescriptor property collection, where an unknown name
    ''' yields Nothing. Throwing here makes a misspelled name in any setter fail with the offending
    ''' name, rather than with a null reference.
    ''' </summary>
    Private Function GetPropertyByName(ByVal propName As String) As PropertyDescriptor
        Dim prop As PropertyDescriptor
        prop = TypeDescriptor.GetProperties(txt)(propName)
        If prop Is Nothing Then Throw New ArgumentException("Invalid property.", propName)
        Return prop
    End Function

    Public Property Caption() As String
        Get

            Return txt.ValueCaption
        End Get
        Set(value As String)
            ' Setting through the descriptor rather than assigning to txt.ValueCaption is the
            ' usual route by which designer change tracking sees the edit. Every setter below
            ' follows this pattern.
            GetPropertyByName("ValueCaption").SetValue(txt, value)

        End Set
    End Property
    Public Property Text() As String
        Get
            Return txt.Value
        End Get
        Set(value As String)
            GetPropertyByName("Value").SetValue(txt, value)
        End Set
    End Property
    Public Property Required() As Boolean
        Get
            Return txt.ValueRequired
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueRequired").SetValue(txt, value)
        End Set
    End Property
    Public Property Locked() As Boolean
        Get
            Return txt.ValueLock
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueLock").SetValue(txt, value)
        End Set
    End Property
    Public Property Size() As Integer
        Get
            Return txt.ValueSize
        End Get
        Set(value As Integer)
            GetPropertyByName("ValueSize").SetValue(txt, value)
        End Set
    End Property
    Public Property DecimalPlaces() As Integer
        Get
            Return txt.ValueDecimal
        End Get
        Set(value As Integer)
            GetPropertyByName("ValueDecimal").SetValue(txt, value)
        End Set
    End Property
    Public Property Prefix() As Boolean
        Get
            Return txt.ValuePrefix
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValuePrefix").SetValue(txt, value)
        End Set
    End Property
    Public Property Minus() As Boolean
        Get
            Return txt.ValueMinus
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueMinus").SetValue(txt, value)
        End Set
    End Property
    Public Property SizeLong() As Boolean
        Get
            Return txt.ValueSizeLong
        End Get
        Set(value As Boolean)
            GetPropertyByName("ValueSizeLong").SetValue(txt, value)
        End Set
    End Property

    ''' <summary>
    ''' The first argument of each property item must equal a public property name of this class,
    ''' because the panel binds to members by that string. For example, "DecimalPlaces" is shown as
    ''' "Decimal places" and reaches ValueDecimal.
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As System.ComponentModel.Design.DesignerActionItemCollection
        Dim items As New DesignerActionItemCollection()
        items.Add(New DesignerActionPropertyItem("Caption", "Caption", "", "Gets or sets the Text of the customTextBox."))
        items.Add(New DesignerActionPropertyItem("Text", "Text", "", "Gets or sets the Text of the customTextBox."))
        items.Add(New DesignerActionPropertyItem("Required", "Required", "", "Gets or sets the Format of the customTextBox."))
        items.Add(New DesignerActionPropertyItem("Locked", "Locked", "", "Gets or sets the Format of the customTextBox."))
        ' Items whose category is "Format" are grouped under this header. The four items above use
        ' an empty category and so stand outside it.
        items.Add(New DesignerActionHeaderItem("Format of number", "Format"))
        items.Add(New DesignerActionPropertyItem("Size", "Size", "Format"))
        items.Add(New DesignerActionPropertyItem("DecimalPlaces", "Decimal places", "Format"))
        items.Add(New DesignerActionPropertyItem("Prefix", "Prefix 0", "Format"))
        items.Add(New DesignerActionPropertyItem("Minus", "Alow Minus", "Format"))
        items.Add(New DesignerActionPropertyItem("SizeLong", "Max width of textbox ", "Format"))

        Return items
    End Function
End Class
