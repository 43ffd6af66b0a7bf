' Tests the CalbeTra helpers: text encryption, master-password storage, password hashing with an
' upgrade path from the legacy scheme, password rules, path and file-name formatting, SMTP
' sending, SQL literal extensions, DataRow conversion and the text form of a module selection.
' Each test keeps its state local. The format test swaps the TEMP environment variable and puts it
' back in Finally. The mail test runs a loopback SMTP server on a background task; that task
' accepts one client, and it must finish before the assertions read what it recorded.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports Xunit

Public Class CalbeTraTests

    <Fact>
    Public Sub Cryption_EncryptDecrypt_RoundTrip()
        ' The expected hex output is fixed for this key, IV and text, so any change in how encrypt
        ' turns text into hex breaks the next assertion.
        Dim lHex As String = c_cryption.encrypt("key", "iv", "Holz 2026")
        Assert.Equal("486F6C7A2032303236", lHex)
        Assert.Equal("Holz 2026", c_cryption.decrypt("key", "iv", lHex))
        ' Input that is not valid hex makes decrypt return "---" instead of throwing.
        Assert.Equal("---", c_cryption.decrypt("key", "iv", "ZZ"))
        ' The umlaut and the section sign check that non-ASCII characters survive the full round
        ' trip.
        Assert.Equal("Pöst-Fach§26", c_cryption.decrypt("key", "iv", c_cryption.encrypt("key", "iv", "Pöst-Fach§26")))
    End Sub

    <Fact>
    Public Sub PasswordEncryption_MasterPassword_RoundTripAndTamper()
        ' With the master-password flag set, the stored form carries the "ENC2:" prefix, which the
        ' next line checks.
        Dim lStored As String = C_PasswordEncryption.setPasswordEncrypt("smtp-secret", True, "Master#1")
        Assert.StartsWith("ENC2:", lStored)
        Assert.Equal("smtp-secret", C_PasswordEncryption.getPasswordDecrypt(lStored, True, "Master#1"))
        ' A wrong master password must surface as a CryptographicException rather than as wrong
        ' plain text.
        Assert.ThrowsAny(Of CryptographicException)(Function() C_PasswordEncryption.getPasswordDecrypt(lStored, True, "Other#2"))
    End Sub

    <Fact>
    Public Sub PasswordHasher_Argon2AndLegacyUpgrade()
        Dim lHash As String = C_PasswordHasher.HashPasswordArgon2("Wald#2026")
        ' The last argument is the stored hash version. Changing only the case of the first letter
        ' fails, so the check is case-sensitive.
        Assert.True(C_PasswordHasher.CheckPassword("anna", "Wald#2026", lHash, 2).IsValid)
        Assert.False(C_PasswordHasher.CheckPassword("anna", "wald#2026", lHash, 2).IsValid)

        ' A version 1 hash made by encryptPassword still validates. The result offers version 2
        ' and a new hash, and a version 2 check accepts that hash.
        Dim lLegacy As PasswordResult = C_PasswordHasher.CheckPassword("anna", "pw", c_cryption.encryptPassword("anna", "pw"), 1)
        Assert.True(lLegacy.IsValid)
        Assert.Equal(2, lLegacy.NewVersion.Value)
        Assert.True(C_PasswordHasher.CheckPassword("anna", "pw", lLegacy.NewHash, 2).IsValid)
    End Sub

    <Fact>
    Public Sub PasswordHasher_LongPasswordOnLegacyHash()
        ' On a legacy hash the whole longer password must match: adding one trailing character has
        ' to fail.
        Dim lStored As String = c_cryption.encryptPassword("anna", "Douglasie#Fichte2026")
        Assert.True(C_PasswordHasher.CheckPassword("anna", "Douglasie#Fichte2026", lStored, 1).IsValid)
        Assert.False(C_PasswordHasher.CheckPassword("anna", "Douglasie#Fichte2026!", lStored, 1).IsValid)
    End Sub

    <Fact>
    Public Sub PasswordValidator_Rules()
        ' With the default config a mixed password passes, while "fichte" fails several rules at
        ' once.
        Dim lValidator As New C_PasswordValidator(New C_PasswordValidator.PasswordConfig())
        Assert.True(lValidator.Validate("Fichte#42").IsValid)

        Dim lResult = lValidator.Validate("fichte")
        Assert.False(lResult.IsValid)
        Assert.True(lResult.HasError("FE-PW-05"))
        ' FE-PW-05 carries the required minimum length, 8, as its parameter.
        Assert.Equal(8, lResult.GetError("FE-PW-05").Parameter)
        Assert.True(lResult.HasError("FE-PW-07"))
        Assert.True(lResult.HasError("FE-PW-08"))
        Assert.True(lResult.HasError("FE-PW-09"))
        ' FE-PW-06 is not raised for the six-letter lower-case word.
        Assert.False(lResult.HasError("FE-PW-06"))
        ' An empty password reports FE-PW-04.
        Assert.True(lValidator.Validate("").HasError("FE-PW-04"))
    End Sub

    <Fact>
    Public Sub Format_PathVariablesAndUniqueFileName()
        ' Gets a unique folder per run, so the existing-file checks below start empty.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "calbetra_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim oldTemp As String = Environment.GetEnvironmentVariable("TEMP")
        Try
            ' PathEnviroVariables sees this override. Passing True adds a trailing backslash, as
            ' the expected value shows.
            Environment.SetEnvironmentVariable("TEMP", dir)
            Assert.Equal(dir & "\Druck\", c_format.PathEnviroVariables("%TEMP%\Druck", True))
            Assert.Equal(dir & "/a", c_format.PathEnviroVariables("%temp%/a"))
            ' Both the upper-case and the lower-case variable names resolve, while the mixed-case
            ' "%Temp%" is returned as it stands.
            Assert.Equal("%Temp%/a", c_format.PathEnviroVariables("%Temp%/a"))

            Dim report As String = Path.Combine(dir, "report.pdf")
            ' A free name comes back unchanged. Once report.pdf and report_1.pdf exist, the next
            ' free name is report_2.pdf.
            Assert.Equal(report, c_format.setUniqueFileName(report))
            File.WriteAllText(report, "")
            File.WriteAllText(Path.Combine(dir, "report_1.pdf"), "")
            Assert.Equal(Path.Combine(dir, "report_2.pdf"), c_format.setUniqueFileName(report))
        Finally
            ' Restores TEMP before the folder is deleted, so later tests see the original value.
            Environment.SetEnvironmentVariable("TEMP", oldTemp)
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub MailClient_SendsTheMailToTheSmtpServerOfTheSettings()
        ' A tiny SMTP server on this machine that records the commands and the message.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port, which is then read back from LocalEndpoint.
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim commands As New List(Of String)
        Dim message As New Text.StringBuilder
        ' The server accepts one client. It answers each command with 250, except DATA and QUIT.
        ' DATA gets 354, and the server then collects message lines until a lone dot. QUIT gets
        ' 221 and ends the loop.
        Dim server = Threading.Tasks.Task.Run(Sub()
                                  Using tcp As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = tcp.GetStream()
                                      Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
                                      Dim writer As New StreamWriter(stream, Text.Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                                      writer.WriteLine("220 localhost ESMTP")
                                      Dim inData As Boolean = False
                                      Do
                                          Dim line As String = reader.ReadLine()
                                          If line Is Nothing Then Exit Do
                                          If inData Then
                                              If line = "." Then
                                                  inData = False
                                                  writer.WriteLine("250 OK")
                                              Else
                                                  message.AppendLine(line)
                                              End If
                                          Else
                                              commands.Add(line)
                                              If line.StartsWith("DATA", StringComparison.OrdinalIgnoreCase) Then
                                                  inData = True
                                                  writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                                              ElseIf line.StartsWith("QUIT", StringComparison.OrdinalIgnoreCase) Then
                                                  writer.WriteLine("221 Bye")
                                                  Exit Do
                                              Else
                                                  writer.WriteLine("250 OK")
                                              End If
                                          End If
                                      Loop
                                  End Using
                              End Sub)
        Try
            ' With UseUserCredentials False the client sends no login, which the little server
            ' could not answer.
            Dim settings As New C_MailConfigaration("127.0.0.1", port.ToString()) With {.UseUserCredentials = False, .SmtpUserName = "versand@forst.example", .SmtpFrom = "versand@forst.example"}
            Dim data As New C_MailData("kunde@holz.example") With {.MailSubject = "Holzliste 7", .MailBody = "Guten Tag"}
            Dim client As New C_MailClient(settings, data)

            ' If sending fails, ErrorMessage becomes the failure text.
            Assert.True(client.SendEmail(), client.ErrorMessage)
            ' Waiting on the server task makes sure the commands and the message are fully
            ' recorded before they are read. The wait gives up after 120000 ms, two minutes.
            Assert.True(server.Wait(120000))
            Assert.Contains("RCPT TO:<kunde@holz.example>", commands)
            Dim text As String = message.ToString()
            Assert.Contains("Subject: Holzliste 7", text)
            Assert.Contains("To: kunde@holz.example", text)
            Assert.Contains("From: versand@forst.example", text)
        Finally
            ' Stopping the listener makes a still-blocked AcceptTcpClient throw, so the server
            ' task cannot hang on.
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ExtensionsSQL_ForeignKeyZeroOrNothingIsNull()
        Dim lNone As Integer? = Nothing
        Dim lZero As Integer = 0
        Dim lId As Integer? = 17
        ' ToSQL_FK turns both 0 and Nothing into the literal NULL, and any other value into its
        ' digits. ToSQL wraps a string as N'...' and doubles the inner quote.
        Assert.Equal("NULL", lZero.ToSQL_FK)
        Assert.Equal("NULL", lNone.ToSQL_FK)
        Assert.Equal("17", lId.ToSQL_FK)
        Assert.Equal("N'O''Brien'", "O'Brien".ToSQL)
    End Sub

    <Fact>
    Public Sub ExtensionsSQL_ConvertToTypeGivesStringsAsPlainText()
        ' ConvertToType returns strings unquoted: the single quote stays single and an empty
        ' string stays empty.
        Assert.Equal("O'Brien", ConvertToType("O'Brien"))
        Assert.Equal("", ConvertToType(""))
    End Sub

    <Fact>
    Public Sub DataRow_NullableIntegerByIndexFromLongColumn()
        Dim dt As New DataTable
        dt.Columns.Add("ID_ADR", GetType(Long))
        dt.Rows.Add(42L)
        ' The Long value is read by column index and converted to Integer?.
        Assert.Equal(New Integer?(42), dt.Rows(0).ToFieldValue(Of Integer?)(0))
    End Sub

    <Fact>
    Public Sub ModuleConfig_SelectionAsTextNamesTheColumns()
        Dim cfg As New ModuleConfig()
        cfg.AddColumn(New ModuleConfigColumn(57, "Holzart"))
        cfg.AddColumn(New ModuleConfigColumn(64, "Länge"))
        ' The selection is split at ";" into items of column id, operator code and value.
        ' Registered ids show their caption and unknown ids their number. Operator 8 shows the
        ' value alone, operator 4 shows ">= 4", and the empty item is skipped.
        Assert.Equal("Holzart: FI,KI; Länge: >= 4; 99: x", cfg("57|8|FI,KI;64|4|4;;99|8|x"))
        ' A Nothing selection gives an empty string.
        Assert.Equal("", cfg(Nothing))
    End Sub

End Class
