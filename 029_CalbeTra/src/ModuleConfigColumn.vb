''' <summary>
''' Describes a column by ID, caption, group and group suffix. Clone copies these four values into a
''' new instance, and ToString shows the ID and caption.
''' </summary>
Public Class ModuleConfigColumn

#Region "Properties"

    Private _ID As Integer = 0
    Private _Caption As String = ""
    Private _Group As String = ""
    Private _GroupSuffix As String = ""
    Private _Format As String = ""

#End Region

    Public Sub New()
    End Sub

    Public Sub New(ByVal pID As Integer, ByVal pCaption As String)

        _Caption = pCaption
        _ID = pID

    End Sub

    Public Property Caption As String
        Set
            _Caption = Value

        End Set
        Get
            Return _Caption
        End Get
    End Property
    Public Property Group As String
        Set
            _Group = Value

        End Set
        Get
            Return _Group
        End Get
    End Property
    Public Property GroupSuffix As String
        Set
            _GroupSuffix = Value

        End Set
        Get
            Return _GroupSuffix
        End Get
    End Property
    Public Property ColumnID As Integer
        Set
            _ID = Value

        End Set
        Get
            Return _ID
        End Get
    End Property
    Public Function Clone() As ModuleConfigColumn

        ' The With block can set private fields because it runs inside the class itself; changing
        ' the clone does not change the original.
        Return New ModuleConfigColumn(ColumnID, Caption) With {._Group = Group, ._GroupSuffix = GroupSuffix}

    End Function
    Public Overrides Function ToString() As String

        ' For example, ID 3 with caption "Name" gives "3-Name".
        Return CStr(ColumnID) & "-" & Caption

    End Function

End Class
