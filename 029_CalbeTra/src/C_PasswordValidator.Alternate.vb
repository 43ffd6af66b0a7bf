''' <summary>
''' Validator für Passwort-Komplexität nach konfigurierbarer Policy.
''' </summary>
Public Class C_PasswordValidator

    ''' <summary>
    ''' Passwort-Policy-Konfiguration
    ''' </summary>
    Public Class PasswordConfig
        Public Property MinimumLength As Integer = 8
        Public Property RequireLowercase As Boolean = True
        Public Property RequireUppercase As Boolean = True
        Public Property RequireDigits As Boolean = True
        Public Property RequireSpecialCharacters As Boolean = True
    End Class

    ''' <summary>
    ''' Validierungsergebnis
    ''' </summary>
    Public Class PasswordValidationResult
        ''' <summary>
        ''' IsValid starts True and only Validate sets it to False. AddError never touches it, so
        ''' callers adding errors themselves must also set IsValid.
        ''' </summary>
        Public Property IsValid As Boolean = True
        Public Property Errors As New List(Of C_ValidError)

        ''' <summary>
        ''' Fügt einen Fehler ohne Code hinzu
        ''' </summary>
        Public Function AddError(ByVal messageText As String) As C_ValidError
            ' The message-only overload stores an empty code, so HasError("") and GetError("")
            ' match these entries.
            Dim result As New C_ValidError("", messageText)
            Errors.Add(result)
            Return result
        End Function

        ''' <summary>
        ''' Fügt einen Fehler mit Code und Message hinzu
        ''' </summary>
        ''' <param name="code">Fehlercode (z.B. "FE-PW-01", "E-MSG-09")</param>
        ''' <param name="messageText">Fehlermeldung</param>
        ''' <param name="paramData">Optionaler Parameter für Platzhalter in Message</param>
        ''' <returns>C_ValidError-Objekt</returns>
        Public Function AddError(ByVal code As String, ByVal messageText As String, Optional ByVal paramData As Object = Nothing) As C_ValidError
            Dim result As New C_ValidError(code, messageText)
            result.Parameter = paramData
            Errors.Add(result)
            Return result
        End Function

        ''' <summary>
        ''' Holt alle Fehlermeldungen als einen Text
        ''' </summary>
        Public Function GetErrorMessage() As String
            ' Only messages are joined, so codes and parameters are lost. An empty list yields an
            ' empty string.
            Return String.Join(Environment.NewLine, Errors.Select(Function(e) e.Message))
        End Function

        ''' <summary>
        ''' Prüft, ob Fehler mit einem bestimmten Code vorhanden sind
        ''' </summary>
        ''' <param name="code">Fehlercode (z.B. "FE-PW-01")</param>
        ''' <returns>True, wenn Fehler mit diesem Code vorhanden sind</returns>
        Public Function HasError(ByVal code As String) As Boolean
            ' Codes are compared case-sensitively, and only the first match is returned by
            ' GetError.
            Return Errors.Any(Function(e) e.Code = code)
        End Function

        ''' <summary>
        ''' Holt den ersten Fehler mit einem bestimmten Code
        ''' </summary>
        ''' <param name="code">Fehlercode (z.B. "FE-PW-01")</param>
        ''' <returns>C_ValidError oder Nothing</returns>
        Public Function GetError(ByVal code As String) As C_ValidError
            Return Errors.FirstOrDefault(Function(e) e.Code = code)
        End Function
    End Class

    Private ReadOnly _policy As PasswordConfig

    ''' <summary>
    ''' Konstruktor mit Policy
    ''' </summary>
    Public Sub New(ByVal policy As PasswordConfig)
        ' The policy is kept by reference, so changing its properties later affects every
        ' following Validate call.
        If policy Is Nothing Then Throw New ArgumentNullException(NameOf(policy))
        _policy = policy
    End Sub

    ''' <summary>
    ''' Validiert ein Passwort gegen die Policy
    ''' </summary>
    ''' <param name="password">Passwort zum Prüfen</param>
    ''' <returns>Validierungsergebnis mit Fehlerdetails</returns>
    Public Function Validate(ByVal password As String) As PasswordValidationResult
        Dim result As New PasswordValidationResult

        ' Prüfung: Nicht leer
        If String.IsNullOrEmpty(password) Then
            result.IsValid = False
            result.AddError("FE-PW-04", "Das Passwort darf nicht leer sein.")
            Return result
        End If

        ' Prüfung: Mindestlänge
        If password.Length < _policy.MinimumLength Then
            result.IsValid = False
            ' MinimumLength goes into Parameter so callers can rebuild the text. A MinimumLength
            ' of 0 or less never fails here.
            result.AddError("FE-PW-05", $"Das Passwort muss mindestens {_policy.MinimumLength} Zeichen lang sein.", _policy.MinimumLength)
        End If

        ' Prüfung: Kleinbuchstaben
        If _policy.RequireLowercase AndAlso Not password.Any(AddressOf Char.IsLower) Then
            result.IsValid = False
            result.AddError("FE-PW-06", "Das Passwort muss Kleinbuchstaben (a-z) enthalten.")
        End If

        ' Prüfung: Großbuchstaben
        If _policy.RequireUppercase AndAlso Not password.Any(AddressOf Char.IsUpper) Then
            result.IsValid = False
            result.AddError("FE-PW-07", "Das Passwort muss Großbuchstaben (A-Z) enthalten.")
        End If

        ' Prüfung: Zahlen
        If _policy.RequireDigits AndAlso Not password.Any(AddressOf Char.IsDigit) Then
            result.IsValid = False
            result.AddError("FE-PW-08", "Das Passwort muss Zahlen (0-9) enthalten.")
        End If

        ' Prüfung: Sonderzeichen
        If _policy.RequireSpecialCharacters AndAlso Not HasSpecialCharacter(password) Then
            result.IsValid = False
            result.AddError("FE-PW-09", "Das Passwort muss Sonderzeichen enthalten (!@#$%...).")
        End If

        Return result
    End Function

    ''' <summary>
    ''' Prüft, ob ein Passwort mindestens ein Sonderzeichen enthält
    ''' </summary>
    Private Shared Function HasSpecialCharacter(ByVal password As String) As Boolean
        ' Anything that is not a letter or digit counts, including spaces and control characters.
        Return password.Any(Function(c) Not Char.IsLetterOrDigit(c))
    End Function

End Class
