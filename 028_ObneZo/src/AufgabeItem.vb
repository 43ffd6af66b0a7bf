''' <summary>
''' A plain data object for one task: the ids and short names of its creator and its assignee,
''' title, description, creation date, message count, an optional completion date and an optional
''' link to a module record. IsCompleted and IsModule are read-only flags worked out from the stored
''' fields. Clone returns a separate instance that carries over the stored fields.
''' </summary>
Public Class AufgabeItem

    ''' <summary>
    ''' A new task gets the current local time as its creation date, so it has one before any save.
    ''' </summary>
    Public Sub New()

        Datum = Now

    End Sub

    ''' <summary>
    ''' Sets only Id and leaves Datum at the default Date value.
    ''' </summary>
    Protected Sub New(id As Integer)
        Me.Id = id
    End Sub

    <System.ComponentModel.DataAnnotations.Display(AutoGenerateField:=False)>
    Public Property Id As Integer ' Identifier || Unique ObjectID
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
    ''' Setting DatumCompleted back to Nothing reopens the task.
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
    ''' Both tests must pass. For example, ModuleID 5 with a ModuleName of Nothing is not a link,
    ''' because VB string comparison treats Nothing as "".
    ''' </summary>
    Public ReadOnly Property IsModule As Boolean
        Get
            Return ModuleID > 0 AndAlso ModuleName <> ""
        End Get
    End Property

    Public Function Clone() As AufgabeItem

        Return New AufgabeItem() With {.Id = Id, .Title = Title _
                                      , .Description = Description, .Datum = Datum _
                                      , .UserAufgabeID = UserAufgabeID, .UserID = UserID _
                                      , .User = User, .UserAufgabe = UserAufgabe _
                                      , .DatumCompleted = DatumCompleted, .ModuleCaption = ModuleCaption _
                                      , .ModuleID = ModuleID, .ModuleName = ModuleName}


    End Function

End Class
