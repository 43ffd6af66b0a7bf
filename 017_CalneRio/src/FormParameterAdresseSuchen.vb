Public Class FormParameterAdresseSuchen
    Public Sub New()
        'Defaults
        AppType = Nothing
        ' Only TopRecords gets a non-empty default, 10000; the Where strings start as Nothing.
        TopRecords = 10000
    End Sub

    'Source
    Public Property AppType As MidetorAPPTyp
    Public Property AclID As Integer
    Public Property IsReadOnly As Boolean
    Public Property IdAdr As Integer
    Public Property TypSQL As String
    Public Property ColorSQL As String = ""
    Public Property IdsWhere As String = ""

    'Columns
    Public Property FillFields As enuCommActions_Filter
    Public Property FillAddress As enuCommActions_Filter

    'Enabled Fields
    Public Property EnableMandant As Boolean
    Public Property EnableAdrNr As Boolean

    'Top TOP_Nr
    Public Property TopRecords As Integer
    'Where
    Public Property WherePerson As String
    Public Property WhereAdresse As String
    Public Property WhereAdressKat As String

    ''' <summary>
    ''' Nullable, so Nothing is a third state besides True and False.
    ''' </summary>
    Public Property NurSync_KZ As Boolean?
End Class

''' <summary>The source application of an address search; only the unset value is used.</summary>
Public Enum MidetorAPPTyp
    None = 0
End Enum

''' <summary>Which columns/addresses a search fills; only the unset value is used.</summary>
Public Enum enuCommActions_Filter
    None = 0
End Enum
