''' <summary>
''' Checks a password against a configurable policy and reports each failed rule as a coded error.
''' The constructor takes a PasswordConfig whose defaults require eight characters plus a lowercase
''' letter, an uppercase letter, a digit and a special character. Validate runs every enabled rule
''' in turn, so one call can collect several errors. It returns a PasswordValidationResult that
''' callers can query by code or join into one message.
''' </summary>
Public Class C_PasswordValidator

#Region "Policy Definition"

    Public Class PasswordConfig
        Public Property MinimumLength As Integer = 8
        Public Property RequireLowercase As Boolean = True
        Public Property RequireUppercase As Boolean = True
        Public Property RequireDigits As Boolean = True
        Public Property RequireSpecialCharacters As Boolean = True
    End Class

    ''' <summary>
    ''' The policy object is held by reference, so changes made to it after construction affect
    ''' later Validate calls.
    ''' </summary>
    Private ReadOnly _policy As PasswordConfig

#End Region

#Region "Constructor"

    Public Sub New(policy As PasswordConfig)
        ' A null policy is rejected here so that Validate can read _policy without a check.
        If policy Is Nothing Then Throw New ArgumentNullException(NameOf(policy))
        _policy = policy
    End Sub

#End Region

#Region "Validation Logic"

    Public Class PasswordValidationResult
        Public Property IsValid As Boolean = True
        Public Property Errors As New List(Of C_ValidError)

        ''' <summary>
        ''' The error gets an empty code, and HasError and GetError match on code, so they find it
        ''' only when queried with an empty string.
        ''' </summary>
        Public Shadows Function AddError(ByVal messageText As String) As C_ValidError

            Dim lErr As New C_ValidError("", messageText)
            Errors.Add(lErr)
            Return lErr

        End Function
        ''' <summary>
        ''' paramData is stored in Parameter so a caller can build its own text, as FE-PW-05 does by
        ''' passing the minimum length.
        ''' </summary>
        Public Shadows Function AddError(ByVal code As String, ByVal messageText As String, Optional paramData As Object = Nothing) As C_ValidError

            Dim lErr As New C_ValidError(code, messageText)
            lErr.Parameter = paramData
            Errors.Add(lErr)
            Return lErr

        End Function
        Public Shadows Function GetErrorMessage() As String

            ' Spezifische Lösung ohne String.Join Overload-Problem:
            Dim lChar As String = System.Environment.NewLine
            ' Messages are joined one per line in the order they were added, and an empty list
            ' gives an empty string.
            Return String.Join(lChar, Errors.Select(Function(e) e.Message))

        End Function
        Public Function HasError(ByVal code As String) As Boolean

            Return Errors.Any(Function(e) e.Code = code)

        End Function
        Public Function GetError(ByVal code As String) As C_ValidError

            ' Returns the first error with that code, or Nothing when none matches.
            Return Errors.FirstOrDefault(Function(e) e.Code = code)

        End Function

    End Class

    Public Function Validate(password As String) As PasswordValidationResult

        Dim result As New PasswordValidationResult()

        ' Null or empty input returns at once with only FE-PW-04, so the later checks never touch
        ' a null string.
        If String.IsNullOrEmpty(password) Then
            result.IsValid = False
            result.AddError("FE-PW-04", "Das Passwort darf nicht leer sein.")
            Return result
        End If

        ' 1. Length Check
        If password.Length < _policy.MinimumLength Then
            ' Checks do not stop at the first failure: with the defaults, "Ab1!" has length 4 and
            ' fails only this rule, so the result carries just FE-PW-05.
            result.IsValid = False
            result.AddError("FE-PW-05", $"Das Passwort muss mindestens {_policy.MinimumLength} Zeichen lang sein.", _policy.MinimumLength)
        End If

        ' 2. Lowercase Check
        If _policy.RequireLowercase AndAlso Not password.Any(AddressOf Char.IsLower) Then
            ' Char.IsLower accepts any Unicode lowercase letter, for example ä, and not only a-z.
            result.IsValid = False
            result.AddError("FE-PW-06", "Das Passwort muss Kleinbuchstaben (a-z) enthalten.")
        End If

        ' 3. Uppercase Check
        If _policy.RequireUppercase AndAlso Not password.Any(AddressOf Char.IsUpper) Then
            result.IsValid = False
            result.AddError("FE-PW-07", "Das Passwort muss Großbuchstaben (A-Z) enthalten.")
        End If

        ' 4. Digit Check
        If _policy.RequireDigits AndAlso Not password.Any(AddressOf Char.IsDigit) Then
            ' Char.IsDigit accepts any Unicode decimal digit.
            result.IsValid = False
            result.AddError("FE-PW-08", "Das Passwort muss Zahlen (0-9) enthalten.")
        End If

        ' 5. Special Character Check
        If _policy.RequireSpecialCharacters AndAlso Not HasSpecialCharacter(password) Then
            result.IsValid = False
            result.AddError("FE-PW-09", "Das Passwort muss Sonderzeichen enthalten (!@#$%...).")
        End If

        ' IsValid is False exactly when at least one error was added, because every failing branch
        ' sets both.
        Return result

    End Function

    ''' <summary>
    ''' Prüft, ob das Passwort mindestens ein Sonderzeichen enthält.
    ''' </summary>
    Private Shared Function HasSpecialCharacter(password As String) As Boolean

        ' Any character that is not a letter or digit counts, including a space, so "Abcdefg1 "
        ' passes this check.
        Return password.Any(Function(c) Not Char.IsLetterOrDigit(c))

    End Function

#End Region

End Class
