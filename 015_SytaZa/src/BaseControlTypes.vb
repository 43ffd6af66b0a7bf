' Serializable plain data classes that record the saved layout of a form and its controls.
' ControlStateInfo holds the fields every control shares: name, type name, location, size and
' primary screen bounds. Each subclass adds its own fields: window state and a child list for
' forms, column settings and a byte stream for tree lists and grids, splitter settings, a text
' value and tab header orientation. The classes hold data only and have no behaviour.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraTab
Imports Newtonsoft.Json

#Region "C_ControlStateInfo classes"

<Serializable()>
Public Class FormStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' The list is created with each instance, so children can be added at once. It is typed as the
    ''' base class, so it can hold any of the subclasses below.
    ''' </summary>
    Property ChildControlInfos As New List(Of ControlStateInfo)
    Property WindowState As FormWindowState
End Class

<Serializable()>
Public Class ControlStateInfo
    Property UniqueName As String
    Property TypeName As String
    Property Location As Point
    Property Size As Size
    Property PrimaryScreenBounds As Rectangle
End Class

<Serializable()>
Public Class ColumnStateInfo
    Property ColName As String
    Property ColIndex As Integer
    Property ColSortIndex As Integer
    Property ColSortOrder As Integer
    Property ColWidth As Integer

    ''' <summary>
    ''' A parameterless constructor lets a serializer create an empty instance and then set each
    ''' property.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Passes -1 as the sort index and 0 as the sort order. For example, New
    ''' ColumnStateInfo("Name", 2, 120) gives ColIndex 2, ColSortIndex -1, ColSortOrder 0 and
    ''' ColWidth 120.
    ''' </summary>
    Public Sub New(ByVal pName As String, ByVal pVisIndex As Integer, ByVal pColWidth As Integer)
        Me.New(pName, pVisIndex, -1, 0, pColWidth)
    End Sub

    Public Sub New(ByVal pName As String, ByVal pVisIndex As Integer, ByVal pSortIndex As Integer, ByVal pSortOrder As Integer, ByVal pColWidth As Integer)
        ColName = pName
        ColIndex = pVisIndex
        ColSortIndex = pSortIndex
        ColSortOrder = pSortOrder
        ColWidth = pColWidth
    End Sub
End Class

<Serializable()>
Public Class TreeListStateInfo
    Inherits ControlStateInfo
    Property Columns As New List(Of ColumnStateInfo)
    ''' <summary>
    ''' Each instance starts with its own empty stream.
    ''' </summary>
    Property ms As New MemoryStream
End Class

<Serializable()>
Public Class GridViewStateInfo
    Inherits ControlStateInfo
    Property ColumnWidths As New List(Of Integer)
    Property ms As New MemoryStream
End Class

<Serializable()>
Public Class SplitterContainerStateInfo
    Inherits ControlStateInfo
    Property IsSplitterFixed As Boolean
    Property Orientation As Orientation
    Property Horizontal As Boolean
    Property Distance As Integer

    Property SplitterParentSize As Size

End Class

<Serializable()>
Public Class UcHelpStateInfo
    Inherits ControlStateInfo
    Property ValueModel As String
End Class

<Serializable()>
Public Class XtraTabStateInfo
    Inherits ControlStateInfo
    ''' <summary>
    ''' A new instance carries TabOrientation.Default until another value is assigned.
    ''' </summary>
    Property HeaderOrientation As TabOrientation = TabOrientation.Default
End Class
#End Region
