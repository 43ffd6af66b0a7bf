' Adds a smart-tag panel to the ucHelp control at design time. ucHelpDesigner builds one
' ucHelpActionList for its control on first request and returns that same collection afterwards.
' The action list reads each value straight from the control and writes changes through
' TypeDescriptor property descriptors, so they go through the designer's normal property path. It
' also ties SizeLong and LongVisible together, keeping LongVisible off while SizeLong is on.
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design
Imports ObraBex.MidetorTextBox


Public Class ucHelpDesigner
    Inherits ControlDesigner

    Private _actionListCollection As DesignerActionListCollection

    Public Overrides ReadOnly Property ActionLists As DesignerActionListCollection
        Get
            ' The list is built once and cached, so repeated requests from the designer get the
            ' same action list object.
            If _actionListCollection Is Nothing Then
                _actionListCollection = New DesignerActionListCollection From {
                    New ucHelpActionList(Me.Control)
                }
            End If
            Return _actionListCollection
        End Get
    End Property

End Class

Friend Class ucHelpActionList
    Inherits DesignerActionList
    Private ReadOnly txt As ucHelp
    Private ReadOnly designerActionSvc As DesignerActionUIService

    Public Sub New(ByVal component As IComponent)
        MyBase.New(component)
        txt = CType(component, ucHelp)
        ' Kept so that SizeLong can redraw the panel after it changes a second property behind the
        ' user's back.
        designerActionSvc = CType(GetService(GetType(DesignerActionUIService)), DesignerActionUIService)
    End Sub

    Private Function GetPropertyByName(ByVal propName As String) As PropertyDescriptor
        Dim prop As PropertyDescriptor
        prop = TypeDescriptor.GetProperties(txt)(propName)
        ' Every caller passes a fixed property name, so a misspelt name fails here with
        ' ArgumentException when the panel value is set.
        If prop Is Nothing Then Throw New ArgumentException("Invalid property.", propName)
        Return prop
    End Function

    Public Property Caption() As String
        Get
            Return txt.ValueCaption
        End Get
        Set(ByVal value As String)
            GetPropertyByName("ValueCaption").SetValue(txt, value)
        End Set
    End Property
    Public Property Text() As String
        Get
            Return txt.Value
        End Get
        Set(ByVal value As String)
            GetPropertyByName("Value").SetValue(txt, value)
        End Set
    End Property
    Public Property TextLong() As String
        Get
            Return txt.ValueLong
        End Get
        Set(ByVal value As String)
            ' An empty entry is stored as "?", so clearing the Long field in the panel leaves
            ' ValueLong holding "?" rather than a blank string.
            GetPropertyByName("ValueLong").SetValue(txt, IIf(value = "", "?", value))
        End Set
    End Property
    Public Property Required() As Boolean
        Get
            Return txt.ValueRequired
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueRequired").SetValue(txt, value)
        End Set
    End Property
    Public Property Locked() As Boolean
        Get
            Return txt.ValueLock
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueLock").SetValue(txt, value)
        End Set
    End Property
    Public Property LongVisible() As Boolean
        Get
            Return txt.ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            ' While SizeLong is on, any request to show the long text becomes False; for example,
            ' ticking LongVisible with ValueSizeLong True still stores False.
            If txt.ValueSizeLong Then
                value = False
            End If
            GetPropertyByName("ValueLongVisible").SetValue(txt, value)
        End Set
    End Property
    Public Property SizeLong As Boolean
        Get
            Return txt.ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            GetPropertyByName("ValueSizeLong").SetValue(txt, value)
            ' Turning SizeLong on also hides the long text and refreshes the panel so its
            ' LongVisible box shows the new False; turning it off leaves LongVisible as it was,
            ' with no refresh.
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

    ''' <summary>
    ''' Items with an empty category come first in the order added; the last three share the
    ''' "Format" category, which places them under the header item named for it.
    ''' </summary>
    Public Overrides Function GetSortedActionItems() As DesignerActionItemCollection
        Dim actions As New DesignerActionItemCollection

        actions.Add(New DesignerActionPropertyItem("Caption", "Caption", "", "Gets or sets the Text of the customTextBox."))
        actions.Add(New DesignerActionPropertyItem("Text", "Text", "", "Gets or sets the Text of the customTextBox."))
        actions.Add(New DesignerActionPropertyItem("TextLong", "Long", "", "Gets or sets the Text of the customTextBox."))
        actions.Add(New DesignerActionPropertyItem("Required", "Required", "", "Gets or sets the Format of the customTextBox."))
        actions.Add(New DesignerActionPropertyItem("Locked", "Locked", "", "Gets or sets the Format of the customTextBox."))
        actions.Add(New DesignerActionHeaderItem("Format of help", "Format"))
        actions.Add(New DesignerActionPropertyItem("ValueColData", "TableRows", "Format"))
        actions.Add(New DesignerActionPropertyItem("LongVisible", "LongVisible", "Format"))
        actions.Add(New DesignerActionPropertyItem("SizeLong", "Max width of textbox ", "Format"))

        Return actions
    End Function


End Class
