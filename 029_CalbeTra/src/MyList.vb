' Holds one list entry: a display name and an integer ID, plus two optional tag strings. ToString
' returns the name, so the entry shows as its name wherever it is turned into text. An ID of zero
' marks the entry as empty. Name and TagParent can change after construction, but ID and Tag
' cannot.
Option Explicit On
Imports System

Public Class MyList
    Private _Name As String = ""
    Private _ID As Int32 = 0
    Private _Tag As String = ""
    Private _TagParent As String = ""
    ''' <summary>
    ''' TagParent stays "" in the two- and three-argument constructors; only the four-argument form
    ''' sets it.
    ''' </summary>
    Public Sub New(ByVal pName As String, ByVal pID As Int32)
        _Name = pName
        _ID = pID
        _Tag = ""
    End Sub ' New
    Public Sub New(ByVal pName As String, ByVal pID As Int32, ByVal pTag As String)
        _Name = pName
        _ID = pID
        _Tag = pTag
    End Sub ' New
    Public Sub New(ByVal pName As String, ByVal pID As Int32, ByVal pTag As String, ByVal pTagParent As String)
        _Name = pName
        _ID = pID
        _Tag = pTag
        _TagParent = pTagParent
    End Sub ' New
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    ReadOnly Property ID() As Int32
        Get
            Return _ID
        End Get
    End Property
    ReadOnly Property Tag() As String
        Get
            Return _Tag
        End Get
    End Property
    Public Property TagParent() As String
        Get
            Return _TagParent
        End Get
        Set(ByVal Value As String)
            _TagParent = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return Me._Name
    End Function ' ToString()

    ''' <summary>
    ''' The name is ignored, so New MyList("None", 0) counts as empty.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Return _ID = 0
        End Get
    End Property ' IsEmpty

    ''' <summary>
    ''' Copies all four fields, so renaming the copy leaves this entry unchanged.
    ''' </summary>
    Public Function Clone() As MyList
        Return New MyList(_Name, _ID, _Tag, _TagParent)
    End Function ' Clone
End Class ' MyList
