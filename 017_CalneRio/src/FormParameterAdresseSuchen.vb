Public Class FormParameterAdresseSuchen
    Public Sub New()
        'Defaults
        AppType = Nothing
        ' Only TopRecords gets a non-empty default, 10000; the Where strings start as Nothing.
        TopRecords = 10000
    End Sub

    'Source
    Public Property AppType As MidetorAPPTyp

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
