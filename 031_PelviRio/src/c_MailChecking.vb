Imports System.Text.RegularExpressions

Public Module C_MailChecking
  Public Function ValidEmailAddress(pEmail As String, Optional ByRef pInvalidMailsByRef As String = "") As String
    pInvalidMailsByRef = ""
    Dim pValidMails As String = ""
    Dim ValidAdr As New List(Of String)
    Dim ItemAdr() As String = Split(pEmail, ";")
    For i = 0 To ItemAdr.Count - 1
      Dim DirtyMail As String = Trim(ItemAdr(i))
      If DirtyMail <> "" Then
        Try
          Dim CheckAdr As New Net.Mail.MailAddress(DirtyMail)
          'SPAM Muster vermeiden
          'Schwachpunkt => es geht nicht mehr als eine Mailadresse so in einem string zu übergeben.
          If EmailValidationAdvanced(DirtyMail) = False Then
            'Falsche Mailadressen gesammelt werden.
            pInvalidMailsByRef = pInvalidMailsByRef & If(pInvalidMailsByRef = "", "", ",") & DirtyMail
            Continue For
          End If
          ValidAdr.Add(DirtyMail)
          pValidMails = pValidMails & IIf(pValidMails = "", "", ";") & DirtyMail
        Catch ex As Exception
          'Falsche Mailadressen gesammelt werden.
          pInvalidMailsByRef = pInvalidMailsByRef & If(pInvalidMailsByRef = "", "", ",") & DirtyMail
        End Try
      End If
    Next
    ' The loop result may hold duplicates, so it is rebuilt here. Distinct keeps
    ' first-occurrence order and compares case-sensitively.
    ValidAdr = ValidAdr.Distinct.ToList
    pValidMails = ""
    For i = 0 To ValidAdr.Count - 1
      pValidMails = pValidMails & IIf(pValidMails = "", "", ";") & ValidAdr(i)
    Next
    Return pValidMails
  End Function
  ''' <summary>
  ''' True only when no entry was rejected and at least one is valid. Empty input gives False.
  ''' </summary>
  Public Function CheckEmailAddres(pEmailAdr As String, Optional ByRef pErrorMsg As String = "") As Boolean
    Dim vldEmail As String = ValidEmailAddress(pEmailAdr, pErrorMsg)
    Return (pErrorMsg = "" And vldEmail <> "")
  End Function

  Private Function EmailValidationAdvanced(pEmail As String) As Boolean
    ' Definiere das Regex-Muster, um zu prüfen, ob eine E-Mail-Adresse alphanumerische Zeichen enthält
    ' Dieses Muster entstammte meinen Codegeneratoren
    Dim EmailRegexMailAccount As String = "^[a-zA-Z0-9]+([_.-][a-zA-Z0-9]+)*$"

    ' Definiere das Regex-Muster, um zu prüfen, ob eine E-Mail-Adresse alphanumerische Zeichen enthält
    ' Dieses Muster entstammte meinen Codegeneratoren
    Dim EmailRegexDomain As String = "^[a-zA-Z0-9-]+(\.[a-zA-Z0-9-]+)*\.[a-zA-Z]{2,}$"

    ' Definiere das Regex-Muster, um zu prüfen, ob die E-Mail-Adresse ungültige aufeinanderfolgende Punkte enthält
    ' Dieses Muster entstammte meinen Codegeneratoren
    Dim EmailRegexPoint As String = "([_.-])\1+"

    ' Erstelle eine Regex-Instanz mit dem definierten Muster
    Dim regexMailAccount As Regex = New Regex(EmailRegexMailAccount)
    ' Erstelle eine Regex-Instanz mit dem definierten Muster
    Dim regexMailDomian As Regex = New Regex(EmailRegexDomain)
    Dim regexEmailPoint As Regex

    'Prüfe gegen EmailRegexMailAccount
    If regexMailAccount.Match(pEmail.Split("@"c)(0)).Success = False Then
      Return False
    End If

    If regexMailDomian.Match(pEmail.Split("@"c)(1)).Success = False Then
      Return False
    End If

    Dim checkStrings As New List(Of String) From {".", "-", "__"}
    For i = 0 To checkStrings.Count - 1
      ' Rejects any run of the same separator anywhere, for example "a@x--y.de", which the
      ' domain pattern alone would accept.
      regexEmailPoint = New Regex(EmailRegexPoint)
      If regexEmailPoint.Match(pEmail).Success Then
        Return False
      End If
    Next
    Return True
  End Function

End Module
