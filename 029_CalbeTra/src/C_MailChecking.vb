Public Module C_MailChecking
    Public Function ValidEmailAddress(pEmail As String, Optional ByRef pInvalidMailsByRef As String = "") As String
        pInvalidMailsByRef = ""
        Dim strResult As String = ""
        Dim listValidMails As New List(Of String)
        Dim aryMails() As String = Split(pEmail, ";")
        For i As Integer = 0 To aryMails.Count - 1
            Dim CurrentMail As String = Trim(aryMails(i))
            If CurrentMail <> "" Then
                Try
                    Dim NewMail As Net.Mail.MailAddress = New System.Net.Mail.MailAddress(CurrentMail)
                    'Additional check, because some invalid e-mail addresses are not detected by MailAddress
                    If Not EmailValidationAdvanced(CurrentMail) Then
                        pInvalidMailsByRef &= If(pInvalidMailsByRef = "", "", ",") & CurrentMail
                        GoTo lbEmlNextItem
                    End If
                    listValidMails.Add(CurrentMail)
                    strResult &= IIf(strResult = "", "", ";") & CurrentMail
                Catch ex As Exception
                    pInvalidMailsByRef &= If(pInvalidMailsByRef = "", "", ",") & CurrentMail
                End Try
            End If
lbEmlNextItem:
        Next
        'Distinct items
        listValidMails = listValidMails.Distinct.ToList
        'Create list of valid mails
        strResult = ""
        For i As Integer = 0 To listValidMails.Count - 1
            strResult &= IIf(strResult = "", "", ";") & listValidMails.Item(i)
        Next
        Return strResult
    End Function
    Public Function CheckEmailAddres(pEmailAdr As String, Optional ByRef pErrorMsg As String = "") As Boolean
        Dim strEmailAdr As String = C_MailChecking.ValidEmailAddress(pEmailAdr, pErrorMsg)
        ' This is True only when no entry was rejected and at least one is valid. For example, ""
        ' and ";;" both give False.
        Return (pErrorMsg = "" And strEmailAdr <> "")
    End Function

    Private Function EmailValidationAdvanced(pEmail As String) As Boolean
        Dim parts As String() = pEmail.Split("@")

        ' Email with more than one @ is invalid
        If parts.Length <> 2 Then
            Return False
        End If

        Dim localPart As String = parts(0)
        Dim domainPart As String = parts(1)

        ' Check if the local part doesn't contain consecutive delimiters or special characters
        Dim localPartPattern As String = "^[a-zA-Z0-9]+([_.+\-][a-zA-Z0-9]+)*[_.+\-]?$"
        Dim localPartRegex As New System.Text.RegularExpressions.Regex(localPartPattern)

        If Not localPartRegex.IsMatch(localPart) Then
            Return False
        End If

        ' Check if the local part doesn't contain consecutive delimiters like .., --, __, ++
        Dim consecutiveDelimitersPattern As String = "([_.+\-])\1+"
        Dim consecutiveDelimitersRegex As New System.Text.RegularExpressions.Regex(consecutiveDelimitersPattern)

        If consecutiveDelimitersRegex.IsMatch(localPart) Then
            Return False
        End If

        ' Check the domain part has at least two labels with only letters, digits, minus-signs, or dots
        Dim domainPattern As String = "^[a-zA-Z0-9]([a-zA-Z0-9-]*[a-zA-Z0-9])?(\.[a-zA-Z0-9]([a-zA-Z0-9-]*[a-zA-Z0-9])?)*\.[a-zA-Z]{2,}$"
        Dim domainRegex As New System.Text.RegularExpressions.Regex(domainPattern)

        If Not domainRegex.IsMatch(domainPart) Then
            Return False
        End If

        'Email is valid
        Return True

    End Function


End Module
