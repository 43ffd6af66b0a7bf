' Holds a record with title, description, user references, a date, an optional completion date and
' an optional module reference. Two read-only properties derive status from these values, and
' Clone builds a field-by-field copy.
Imports System.ComponentModel.DataAnnotations

Public Class AufgabeItem

    ''' <summary>
    ''' The public constructor stamps Datum with the current local date and time.
    ''' </summary>
    Sub New()
        Datum = Now
    End Sub
    ''' <summary>
    ''' Meant for subclasses and sets only Id, so Datum keeps Date's default value instead of the
    ''' current time.
    ''' </summary>
    Protected Sub New(id As Integer)
        Me.Id = id
    End Sub

    ''' <summary>
    ''' Hidden from automatically generated UI fields but still publicly settable.
    ''' </summary>
    <Display(AutoGenerateField:=False)>
    Public Property Id As Integer

    Public Property Title As String

    Public Property Description As String

    Public Property UserAufgabeID As Integer
    Public Property UserAufgabe As String

    Public Property UserID As Integer
    Public Property User As String

    Public Property Datum As Date

    Public Property MessageCount As Integer

    Public Property DatumCompleted As Date?

    ''' <summary>
    ''' True as soon as any completion date is set, whatever its value; setting DatumCompleted back
    ''' to Nothing makes it False again.
    ''' </summary>
    Public ReadOnly Property IsCompleted As Boolean
        Get
            Return DatumCompleted.HasValue
        End Get
    End Property

    Public Property ModuleName As String
    Public Property ModuleID As Integer

    Public Property ModuleCaption As String

    ''' <summary>
    ''' Both parts must hold: ModuleID 5 with an empty name gives False, as does a name with
    ''' ModuleID 0. A Nothing name counts as empty, because VB's &lt;&gt; treats Nothing and "" as
    ''' equal.
    ''' </summary>
    Public ReadOnly Property IsModule As Boolean
        Get
            Return ((ModuleID > 0) AndAlso (ModuleName <> ""))
        End Get
    End Property

    ''' <summary>
    ''' Always returns a plain AufgabeItem, never a subclass. New properties must be added here too
    ''' or they are lost when copying. MessageCount is not copied and stays 0 in the clone.
    ''' </summary>
    Public Function Clone() As AufgabeItem
        Return New AufgabeItem() With {
            .Id = Me.Id,
            .Title = Me.Title,
            .Description = Me.Description,
            .Datum = Me.Datum,
            .UserAufgabeID = Me.UserAufgabeID,
            .UserAufgabe = Me.UserAufgabe,
            .UserID = Me.UserID,
            .User = Me.User,
            .DatumCompleted = Me.DatumCompleted,
            .ModuleCaption = Me.ModuleCaption,
            .ModuleID = Me.ModuleID,
            .ModuleName = Me.ModuleName
        }

    End Function

End Class
