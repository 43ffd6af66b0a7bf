' Shows message dialogs through ucMssgBox, adding the current localization language and the shared
' zoom factor to each call. The shared setters pass custom button captions straight to ucMssgBox.
' ShowMessageBox passes text and title through unchanged. Meldung can look up message text by a
' code number and build a default title from the dialog type. Both methods set
' RalraRix.WaitCursor.SetVisible to False before the dialog and back to True once it returns.
Imports MidetorControlLib

Public Class C_MssgBox

  Public Shared WriteOnly Property textOK() As String
    Set(ByVal value As String)
      ucMssgBox.textOK = value
    End Set
  End Property

  Public Shared WriteOnly Property textYes() As String
    Set(ByVal value As String)
      ucMssgBox.textYes = value
    End Set
  End Property

  Public Shared WriteOnly Property textNo() As String
    Set(ByVal value As String)
      ucMssgBox.textNo = value
    End Set
  End Property

  Public Shared WriteOnly Property textCancel() As String
    Set(ByVal value As String)
      ucMssgBox.textCancel = value
    End Set
  End Property

  ''' <summary>
  ''' Passes the caller's text and title unchanged and returns whatever result ucMssgBox reports for
  ''' the pressed button.
  ''' </summary>
  Public Shared Function ShowMessageBox(ByVal pText As String, Optional ByVal pTyp As ucMssgBoxTyp = ucMssgBoxTyp.Info, Optional ByVal pTitle As String = "", Optional ByVal pFilePath As String = "") As MsgBoxResult
    RalraRix.WaitCursor.SetVisible = False
    ShowMessageBox = ucMssgBox.ucMssgBox(pText, pTitle, pTyp, MidetorLoc.Localization.Language, pFilePath, C_SharedData.Zoom)
    RalraRix.WaitCursor.SetVisible = True
  End Function

  ''' <summary>
  ''' pCodeNr is either a code shaped like "12-34-56", optionally followed by "{...}", or a literal
  ''' message text.
  ''' </summary>
  Public Shared Function Meldung(ByVal pCodeNr As String, Optional ByVal pTyp As ucMssgBoxTyp = ucMssgBoxTyp.Info, Optional ByVal pTitle As String = "", Optional ByVal pFilePath As String = "") As MsgBoxResult
    Dim ermreturn As MsgBoxResult = MsgBoxResult.Ok
    Dim lCodeNr As String = ""
    Dim lText As String = ""
    Dim lDefTitle As String = ""
    ' Only the dash positions are checked, so any string with "-" as its third and sixth
    ' characters is treated as a code.
    If Mid(pCodeNr, 3, 1) = "-" And Mid(pCodeNr, 6, 1) = "-" Then
      lCodeNr = pCodeNr
      ' Strips the "{" suffix only for the title display; the localization lookup below still
      ' receives the full pCodeNr.
      If InStr(lCodeNr, "{") Then lCodeNr = Left(lCodeNr, InStr(lCodeNr, "{") - 1)
      lText = MidetorLoc.Localization.MeldungText(pCodeNr)
    Else
      lText = pCodeNr
    End If
    ' When the first argument was plain text, a code-shaped pTitle supplies the code shown in the
    ' title instead.
    If lCodeNr = "" And Mid(pTitle, 3, 1) = "-" And Mid(pTitle, 6, 1) = "-" And pCodeNr.Length <= 10 Then
      lCodeNr = pTitle
      lDefTitle = ""
    End If
    ' Treats the binary digits of pTyp as flags. For example, 16 gives "10000": the 4-bit and
    ' low-bits tests fail, the fifth digit from the right is "1", so the error title is chosen. A
    ' value shorter than three digits, such as 2 ("10"), makes Right return the whole string, and
    ' its first character then decides the first test.
    Dim lcTr As String = Convert.ToString(pTyp, 2)
    If lDefTitle = "" Then
      If Left(Right(lcTr, 3), 1) = "1" Or Right(lcTr, 2) = "11" Then
        lDefTitle = GetDefTitle()(0)
      ElseIf Left(Right(lcTr, 5), 1) = "1" Then
        lDefTitle = GetDefTitle()(1)
      ElseIf Left(Right(lcTr, 7), 1) = "1" Then
        lDefTitle = GetDefTitle()(2)
      End If
    End If
    ' The title becomes the default title, three spaces, then the code, for example "Fehlermeldung
    ' 12-34-56". With no code the title ends in spaces. With no matching flag it starts with
    ' spaces.
    lDefTitle = lDefTitle & Space(3) & lCodeNr
    RalraRix.WaitCursor.SetVisible = False
    ermreturn = ucMssgBox.ucMssgBox(lText, lDefTitle, pTyp, MidetorLoc.Localization.Language, pFilePath, C_SharedData.Zoom)
    RalraRix.WaitCursor.SetVisible = True
    Return ermreturn
  End Function

  ''' <summary>
  ''' Returns three titles in a fixed order: confirmation, error, info. "FR" gets the English texts,
  ''' and any unlisted language falls back to German.
  ''' </summary>
  Private Shared Function GetDefTitle() As String()
    Dim ret_GetDefTitle As String() = {}
    Select Case MidetorLoc.Localization.Language
      Case "DE"
        ret_GetDefTitle = {"Sicherheitsabfrage", _
                           "Fehlermeldung", _
                           "Infomeldung"}

      Case "GB"
        ret_GetDefTitle = {"Confirmation prompt", _
                           "Error message", _
                           "Info message"}

      Case "FR"
        ret_GetDefTitle = {"Confirmation prompt", _
                           "Error message", _
                           "Info message"}

      Case Else
        ret_GetDefTitle = {"Sicherheitsabfrage", _
                           "Fehlermeldung", _
                           "Infomeldung"}
    End Select
    Return ret_GetDefTitle
  End Function

End Class
