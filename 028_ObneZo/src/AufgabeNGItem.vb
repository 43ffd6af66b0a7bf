' Holds one item's data as plain settable properties, plus two flags derived from them. Completion
' depends only on whether a finish date is set. Module membership needs both a module id and a
' module name. Nothing here loads, validates or saves the values.
Imports System.ComponentModel

Public Class AufgabeNGItem
    Public Property Id As Integer
    Public Property Title As String
    Public Property Description As String
    Public Property Datum As DateTime?
    Public Property DatumVon As DateTime?
    Public Property DatumBis As DateTime?
    Public Property DatumFinish As DateTime?
    Public Property UserId As Integer
    Public Property UserKurz As String
    Public Property UserAufgabeId As Integer
    Public Property UserAufgabeKurz As String
    Public Property StatusId As Integer?
    Public Property PriorityId As Integer?

    ' Modul (optional)
    Public Property ModuleName As String
    Public Property ModuleId As Integer
    Public Property ModuleCaption As String

    Public Property MessageCount As Integer
    Public Property MessageUnreadCount As Integer
    Public Property SourceMessageId As Integer

    ''' <summary>
    ''' True exactly when DatumFinish has a value; StatusId plays no part in it.
    ''' </summary>
    Public ReadOnly Property IsCompleted As Boolean
        Get
            Return DatumFinish.HasValue
        End Get
    End Property

    ''' <summary>
    ''' A positive ModuleId and a non-empty ModuleName are both needed, so a name with ModuleId 0,
    ''' or an id without a name, is not a module.
    ''' </summary>
    Public ReadOnly Property IsModule As Boolean
        Get
            Return ModuleId > 0 AndAlso Not String.IsNullOrEmpty(ModuleName)
        End Get
    End Property
End Class
