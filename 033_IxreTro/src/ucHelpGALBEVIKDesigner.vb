' Provides smart-tag editing for the ucHelpGALBEVIK control at design time. The designer builds
' its action list once, around the control being designed. The action list's getters read the
' control directly. Its setters go through the control's PropertyDescriptors, so the designer is
' notified of each change. SizeLong and LongVisible depend on each other: turning SizeLong on
' forces LongVisible off and redraws the panel.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Public Class ucHelpGALBEVIKDesigner
    Inherits ControlDesigner

#Region "Private Fields"

    ''' <summary>
    ''' Built on the first read of ActionLists and then reused, so later requests get the same
    ''' action list instance.
    ''' </summary>
    Private _actionListCollection As DesignerActionListCollection

#End Region

#Region "Public Properties"

    Public Overrides ReadOnly Property ActionLists As DesignerActionListCollection
        Get
            If Me._actionListCollection Is Nothing Then
                Me._actionListCollection = New DesignerActionListCollection()
                ' MyBase.Control is the control being designed. The action list constructor casts
                ' it to ucHelpGALBEVIK, so attaching this designer to any other control type fails
                ' here.
                Me._actionListCollection.Add(New ucHelpActionListGALBEVIK(MyBase.Control))
            End If

            Return Me._actionListCollection
        End Get
    End Property

#End Region

End Class

Friend Class ucHelpActionListGALBEVIK
    Inherits DesignerActionList

#Region "Private Fields"

    Private ReadOnly txt As ucHelpGALBEVIK
    ''' <summary>
    ''' Fetched once from the component's services in the constructor and used only by SizeLong to
    ''' redraw the smart-tag panel.
    ''' </summary>
    Private ReadOnly designerActionSvc As DesignerActionUIService

#End Region

#Region "Public Constructors"

    Public Sub New(ByVal pComponent As IComponent)
        MyBase.New(pComponent)
        ' Throws InvalidCastException if the designer is attached to anything other than
        ' ucHelpGALBEVIK.
        txt = DirectCast(pComponent, ucHelpGALBEVIK)
        designerActionSvc = DirectCast(MyBase.GetService(GetType(DesignerActionUIService)), DesignerActionUIService)
    End Sub

#End Region

#Region "Private Methods"

    Private Function GetPropertyByName(ByVal pPropertyName As String) As PropertyDescriptor
        ' Setting values through a PropertyDescriptor rather than assigning the property directly
        ' raises the component-change notifications that designer undo and code serialization rely
        ' on.
        Dim propValue As PropertyDescriptor = TypeDescriptor.GetProperties(txt)(pPropertyName)
        ' A misspelled property name fails here with an ArgumentException that carries the name as
        ' its parameter name.
        If propValue Is Nothing Then Throw New ArgumentException("Invalid property.", pPropertyName)
        Return propValue
    End Function

#End Region

#Region "Public Properties"

    Public Property Caption As String
        Get
            Return txt.ValueCaption
        End Get
        Set(ByVal value As String)
            GetPropertyByName("ValueCaption").SetValue(txt, value)
        End Set
    End Property

    Public Property Text As String
        Get
            Return txt.Value
        End Get
        Set(ByVal value As String)
            GetPropertyByName("Value").SetValue(txt, value)
        End Set
    End Property

    Public Property TextLong As String
        Get
            Return txt.ValueLong
        End Get
        Set(ByVal value As String)
            ' An empty entry is stored as "?". For example, clearing the box stores "?". Because
            ' Nothing = "" is True in Visual Basic, Nothing also becomes "?".
            GetPropertyByName("ValueLong").SetValue(txt, IIf(value = "", "?", value))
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

    Public Property LongVisible As Boolean
        Get
            Return txt.ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            ' While SizeLong is on, any request to show the long text is stored as False.
            If txt.ValueSizeLong Then value = False

            GetPropertyByName("ValueLongVisible").SetValue(txt, value)
        End Set
    End Property

    Public Property SizeLong As Boolean
        Get
            Return txt.ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueSizeLong").SetValue(txt, value)

            ' Only turning SizeLong on changes LongVisible, and the refresh makes the panel show
            ' the new False value. Turning SizeLong off leaves LongVisible as it was.
            If value Then
                GetPropertyByName("ValueLongVisible").SetValue(txt, False)
                designerActionSvc.Refresh(txt)
            End If
        End Set
    End Property

    Public ReadOnly Property ValueColData As dtCollection
        Get
            Return txt.ValueColData
        End Get
    End Property


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' The first argument of each property item must match a property of this class, and the second
    ''' is the label shown in the panel. Items whose category is "Format" appear under the header
    ''' that declares that category.
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
        Return New DesignerActionItemCollection() From {
            New DesignerActionPropertyItem("Caption", "Caption", "", "Gets or sets the Text of the customTextBox."),
            New DesignerActionPropertyItem("Text", "Text", "", "Gets or sets the Text of the customTextBox."),
            New DesignerActionPropertyItem("TextLong", "Long", "", "Gets or sets the Text of the customTextBox."),
            New DesignerActionPropertyItem("Required", "Required", "", "Gets or sets the Format of the customTextBox."),
            New DesignerActionPropertyItem("Locked", "Locked", "", "Gets or sets the Format of the customTextBox."),
            New DesignerActionHeaderItem("Format of help", "Format"),
            New DesignerActionPropertyItem("ValueColData", "TableRows", "Format"),
            New DesignerActionPropertyItem("LongVisible", "LongVisible", "Format"),
            New DesignerActionPropertyItem("SizeLong", "Max width of textbox ", "Format")
        }
    End Function

#End Region

End Class
