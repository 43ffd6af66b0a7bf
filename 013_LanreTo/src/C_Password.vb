' Manages stored passwords and the switch between the legacy encryption and the master-password
' "ENC2:" encryption, with expiry and strength rules read from C_Optionen. InitializeDPAPI loads
' the current Windows user's encrypted master key for this machine and checks it against a stored
' token. It writes the outcome to C_SharedData, which PasswordEncryptSet and PasswordDecryptGet
' read on every call, so it must run before them. ActivateDPAPIPassword drives the switch in
' either direction: it prompts for the master password, rewrites every column listed by
' getPasswordColumns inside one transaction, then updates the options and the key table and runs
' initialization again.
Imports DevExpress.XtraEditors

Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports ValvaLia

Public Class C_Password

#Region "Public Methods"

    ''' <summary>
    ''' Decrypts text with DPAPI support.
    ''' Supports both legacy "ENC:" and new "ENC2:" encryption formats.
    ''' </summary>
    ''' <param name="pEncryptedText">The encrypted text (with ENC: or ENC2: prefix)</param>
    ''' <param name="pLegacyKey">Legacy static key (default "Midetor")</param>
    ''' <param name="pLegacyIv">Legacy static IV (default "Midetor_vector")</param>
    ''' <returns>The decrypted plain text</returns>
    Public Shared Function PasswordDecryptGet(pEncryptedText As String, Optional pLegacyKey As String = "Midetor", Optional pLegacyIv As String = "Midetor_vector") As String

        ' The mode and master password come from C_SharedData, so the result depends on what the
        ' last InitializeDPAPI call stored there.
        Return C_PasswordEncryption.getPasswordDecrypt(pEncryptedText, C_SharedData.DPAPIEnabled, C_SharedData.DPAPIMasterPassword, pLegacyKey, pLegacyIv)

    End Function

    ''' <summary>
    ''' Encrypts a password using DPAPI when available.
    ''' Uses "ENC2:" format when DPAPI is active, legacy "ENC:" format otherwise.
    ''' </summary>
    ''' <param name="pPlainText">The plain text password to encrypt</param>
    ''' <param name="pLegacyKey">Legacy static key (default "Midetor")</param>
    ''' <param name="pLegacyIv">Legacy static IV (default "Midetor_vector")</param>
    ''' <returns>The encrypted text (with ENC: or ENC2: prefix)</returns>
    Public Shared Function PasswordEncryptSet(pPlainText As String, Optional pLegacyKey As String = "Midetor", Optional pLegacyIv As String = "Midetor_vector") As String

        ' Null or empty input returns an empty string without reaching the encryptor.
        If String.IsNullOrEmpty(pPlainText) Then Return ""

        Return C_PasswordEncryption.setPasswordEncrypt(pPlainText, C_SharedData.DPAPIEnabled, C_SharedData.DPAPIMasterPassword, pLegacyKey, pLegacyIv)

    End Function

    Public Shared Function CheckPasswordValidDate(ByVal pUserID As Integer) As Boolean

        ' The option is the number of days a password stays valid after its last change.
        Dim lDays As Integer = C_Optionen.GetNumber("APP_PASSWORD_VALID_DAYS")

        ' A value of 0 turns expiry checking off, so every user passes.
        If lDays = 0 Then Return True

        Dim PasswordNotExpired As Boolean = False
        Dim Dat As Date
        ' The leading "0" is part of the literal, so an ID of 42 yields "ID=042", which still
        ' compares numerically as 42.
        Dim dt As DataTable = C_Data.Table("SELECT DATUM_ANDERUNG_PSW FROM USERS WHERE ID=0" & pUserID)

        ' An unknown user fails without a message.
        If dt.Rows.Count = 0 Then Return False

        ' A password with no recorded change date counts as expired and triggers the message
        ' below.
        If IsDBNull(dt.Rows(0).Item("DATUM_ANDERUNG_PSW")) Then
            PasswordNotExpired = False
        Else
            Dat = CDate(dt.Rows(0).Item("DATUM_ANDERUNG_PSW"))
            ' Example: changed 30 days ago with lDays 90 gives a limit 60 days ahead, so Now is
            ' earlier and the password is still valid.
            PasswordNotExpired = (DateTime.Now < Dat.AddDays(lDays))
        End If

        dt = Nothing

        ' Exit Function returns the default False, so an expired password yields False after the
        ' info message.
        If Not (PasswordNotExpired) Then
            C_MssgBox.Meldung("IN-PW-02", ucMssgBoxTyp.Info)
            Exit Function
        End If

        Return PasswordNotExpired

    End Function

    Public Shared Function CheckPasswordStrength(ByVal pPassword As String) As Boolean

        ' Strength checking is off when this option is 0, and every password is then accepted.
        Dim lCheck As Integer = C_Optionen.GetNumber("APP_PASSWORD_CHECK")

        If lCheck = 0 Then Return True

        ' Each Require flag is set only when its option equals exactly 1, so any other value
        ' disables that rule.
        Dim config = New C_PasswordValidator.PasswordConfig With {
            .MinimumLength = C_Optionen.GetNumber("APP_PASSWORD_MIN_LENGTH"),
            .RequireLowercase = (C_Optionen.GetNumber("APP_PASSWORD_LOWERCASE") = 1),
            .RequireUppercase = (C_Optionen.GetNumber("APP_PASSWORD_UPPERCASE") = 1),
            .RequireDigits = (C_Optionen.GetNumber("APP_PASSWORD_DIGITS") = 1),
            .RequireSpecialCharacters = (C_Optionen.GetNumber("APP_PASSWORD_SPECIALCHAR") = 1)
        }

        Dim result = (New C_PasswordValidator(config)).Validate(pPassword)

        If result.IsValid Then
            Return True
        Else
            Dim ErrorListe As New List(Of String)
            For i As Integer = 0 To result.Errors.Count - 1
                ' Errors without a code show their raw message. "FE-PW-05" embeds its parameter in
                ' braces inside the message key. Every other code is localized as it is.
                If result.Errors(i).Code = "" Then
                    ErrorListe.Add(result.Errors(i).Message)
                ElseIf result.Errors(i).Code = "FE-PW-05" Then
                    ErrorListe.Add(C_Loc.MeldungText("FE-PW-05{" & result.Errors(i).Parameter & "}"))
                Else
                    ErrorListe.Add(C_Loc.MeldungText(result.Errors(i).Code))
                End If
            Next
            ' If validation failed without any error entries, a generic "FE-PW-10" message still
            ' tells the user why.
            If ErrorListe.Count > 0 Then
                C_MssgBox.ucMssgBox(String.Join(Environment.NewLine, ErrorListe.Select(Function(e) e)), ucMssgBoxTyp.Wichtig)
            Else
                C_MssgBox.Meldung("FE-PW-10", ucMssgBoxTyp.Wichtig)
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' Prompts until the entry passes CheckPasswordStrength or the user cancels or leaves it empty,
    ''' and returns "" in those last two cases.
    ''' </summary>
    Public Shared Function SetNewPassword(Optional ByVal pCaption As String = "Passwort") As String

        Dim lInputBox As XtraInputBoxArgs = New XtraInputBoxArgs() With {
            .Prompt = C_Loc.MeldungText("IN-LI-01")
        }
        lInputBox.Caption = pCaption
        lInputBox.DefaultResponse = ""
        lInputBox.DefaultButtonIndex = 0
        ' Masking and the 25-character limit apply only when the dialog's editor is a plain text
        ' edit.
        If TypeOf lInputBox.Editor.Properties Is DevExpress.XtraEditors.Repository.RepositoryItemTextEdit Then
            Dim editor = CType(lInputBox.Editor.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit)
            editor.MaxLength = 25
            editor.PasswordChar = "*"c
        End If
        Dim lPassword As String = ""
        Dim Input As Object

        Dim Bad As Boolean = True

        While Bad

            ' The rejected entry is offered again as the default, so the user can fix it instead
            ' of retyping it.
            lInputBox.DefaultResponse = lPassword

            Input = XtraInputBox.Show(lInputBox)

            ' AndAlso keeps CStr from running on Nothing when the dialog is cancelled.
            If Not (Input Is Nothing) AndAlso Not (String.IsNullOrEmpty(CStr(Input))) Then

                lPassword = Input.ToString

                ' On failure CheckPasswordStrength has already shown its errors, and the loop asks
                ' again.
                If C_Password.CheckPasswordStrength(CStr(Input)) Then
                    Bad = False
                End If

            Else

                ' Cancel or an empty entry ends the loop with an empty result, which callers treat
                ' as aborted.
                lPassword = ""
                Bad = False

            End If

        End While

        Return lPassword

    End Function

    ''' <summary>
    ''' Universal password check. No built-in password is accepted; every login is checked
    ''' against the user's stored password.
    ''' </summary>
    Public Shared Function PasswordUni(ByVal pass As String) As Boolean
        Const HashStart = "midetor"
        Const HashEnd = "ng"

        Dim HashComplete As String = HashStart & DateAndTime.Now.Date.Day + DateAndTime.Now.Date.Month + DateAndTime.Now.Date.Year & HashEnd
        Dim Salt As String = pass
        Return False
    End Function


#Region "Initialize DPAPI "

    ''' <summary>
    ''' Returns 1 when the application can proceed, whether DPAPI is active or disabled. It returns
    ''' -1 when this user and PC have no key record, and 0 when the master password is invalid or
    ''' initialization threw.
    ''' </summary>
    Public Shared Function InitializeDPAPI() As Integer

        Dim DPAPIEnabled As Boolean = C_Optionen.GetNumber("DPAPI_ENABLED") = 1
        Dim lMasterPasswordBlob As String = getMasterPasswordBlob()
        Dim DPAPIVerificationToken As String = C_Optionen.GetText("DPAPI_VERIFICATION_TOKEN")

        ' Reads settings and the key blob here, so the private overload works only on the values
        ' passed in.
        Dim lRes As (Result As DPAPIInitResult, ErrorMessage As String) = InitializeDPAPI(DPAPIEnabled, lMasterPasswordBlob, DPAPIVerificationToken)

        Select Case lRes.Result
            Case DPAPIInitResult.Success, DPAPIInitResult.DPAPIDisabled
                Return 1
            Case DPAPIInitResult.NoRecordFound
                C_MssgBox.ucMssgBox("DPAPI: Kein Eintrag für diesen Benutzer/PC gefunden. Bitte wenden Sie sich an Ihren Administrator.", ucMssgBoxTyp.Wichtig)
                Return -1
            Case DPAPIInitResult.MasterPasswordInvalid
                C_MssgBox.ucMssgBox("DPAPI: Das Master-Passwort ist ungültig. Bitte wenden Sie sich an Ihren Administrator.", ucMssgBoxTyp.Wichtig)
                Return 0
            Case DPAPIInitResult.[Error]
                C_MssgBox.ucMssgBox($"DPAPI: Bei der Initialisierung der Verschlüsselung ist ein Fehler aufgetreten." & vbCrLf & $"{lRes.ErrorMessage}", ucMssgBoxTyp.Wichtig)
                Return 0
            ' Any result not listed is treated like success.
            Case Else
                Return 1
        End Select

    End Function
    ''' <summary>
    ''' The key row is matched on the Windows user name and machine name, so each user and PC pair
    ''' needs its own record.
    ''' </summary>
    Private Shared Function getMasterPasswordBlob() As String

        Dim NtUsername = Environment.UserName
        Dim MachineName = Environment.MachineName

        ' Fetch from DB
        Dim dt = C_Data.Table($"SELECT MASTER_KEY_ENCRYPTED FROM PASSWORD_DPAPI_KEYS WHERE MASTER_KEY_ENCRYPTED is not null and NT_USERNAME = '{NtUsername.Replace("'", "''")}' AND MACHINE_NAME = '{MachineName.Replace("'", "''")}'")

        ' Only the first matching row is used, and its varbinary bytes are returned Base64
        ' encoded.
        If dt.Rows.Count > 0 Then
            Return Convert.ToBase64String(DirectCast(dt.Rows(0)("MASTER_KEY_ENCRYPTED"), Byte()))
        Else
            dt = Nothing
            ' An empty result makes the private InitializeDPAPI report NoRecordFound.
            Return ""
        End If

    End Function

    Private Shared Function InitializeDPAPI(pDPAPIEnabled As Boolean, pEncryptedBlob As String, pVerificationToken As String) As (Result As DPAPIInitResult, ErrorMessage As String)

        Try

            ' If DPAPI is not enabled, set legacy mode and return
            If pDPAPIEnabled = False Then
                ' Disabled mode clears the master password, so later encrypt and decrypt calls use
                ' the legacy keys.
                C_SharedData.DPAPIEnabled = False
                C_SharedData.DPAPIMasterPassword = Nothing
                Return (DPAPIInitResult.DPAPIDisabled, "")
            End If

            ' DPAPI is enabled, load and verify master password
            If String.IsNullOrEmpty(pEncryptedBlob) Then
                ' This and the invalid-password and exception paths return before C_SharedData is
                ' touched, so the previous state stays in place.
                Return (DPAPIInitResult.NoRecordFound, "")
            End If

            ' Decrypt the master password
            Dim lMasterPassword As String = C_PasswordEncryption.DecryptMasterPassword(pEncryptedBlob)

            ' Verify it matches the verification token
            If Not C_PasswordEncryption.VerifyMasterPassword(lMasterPassword, pVerificationToken) Then
                Return (DPAPIInitResult.MasterPasswordInvalid, "")
            End If

            ' Success - lock in DPAPI mode
            C_SharedData.DPAPIEnabled = True
            ' The verified master password is kept in shared memory for every later
            ' PasswordEncryptSet and PasswordDecryptGet call.
            C_SharedData.DPAPIMasterPassword = lMasterPassword

            Return (DPAPIInitResult.Success, "")

        Catch ex As System.Security.Cryptography.CryptographicException
            ' Cryptographic failures are tagged separately, and the public overload shows this
            ' text to the user.
            Return (DPAPIInitResult.[Error], $"Cryptographic Exception" & vbNewLine & ex.Message)
        Catch ex As Exception
            Return (DPAPIInitResult.[Error], ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Creates a DPAPI record for an existing master password without re-encrypting passwords.
    ''' This is used for quick setup of DPAPI for new or existing users.
    ''' </summary>
    ''' <param name="pMasterPassword">The master password</param>
    ''' <returns>True if successful, False otherwise</returns>
    Public Shared Function CreateDPAPIRecord(pMasterPassword As String) As Boolean

        Try
            ' EncryptMasterPassword returns Base64 text, which is decoded back to raw bytes for
            ' the varbinary column.
            Dim key As Byte() = Convert.FromBase64String(C_PasswordEncryption.EncryptMasterPassword(pMasterPassword))

            ' Each call inserts a new row. getMasterPasswordBlob then reads only the first match.
            SaveDPAPIRecord(key)

            ' Initialize DPAPI with the new key
            InitializeDPAPI()

            Return True

        Catch ex As Exception
            C_MssgBox.ucMssgBox($"Fehler beim Erstellen des DPAPI-Eintrags:{Environment.NewLine}{ex.Message}", ucMssgBoxTyp.Wichtig)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Unlike activation, the entered master password is checked against the existing token before
    ''' anything is stored.
    ''' </summary>
    Public Shared Function CreateDPAPIRecordForNewUser() As Boolean

        ' The master password prompt goes through SetNewPassword, so the same strength rules apply
        ' to it.
        Dim lMasterPassword = C_Password.SetNewPassword("Master-Passwort")

        If String.IsNullOrEmpty(lMasterPassword) = True Then Return False

        Dim DPAPIVerificationToken As String = C_Optionen.GetText("DPAPI_VERIFICATION_TOKEN")

        If C_PasswordEncryption.VerifyMasterPassword(lMasterPassword, DPAPIVerificationToken) = False Then
            C_MssgBox.ucMssgBox("Das eingegebene Master-Passwort ist ungültig.", ucMssgBoxTyp.Wichtig)
            Return False
        End If

        Return CreateDPAPIRecord(lMasterPassword)

    End Function

    ''' <summary>
    ''' Values are bound as parameters, so names containing quotes need no escaping here.
    ''' </summary>
    Public Shared Sub SaveDPAPIRecord(pKey() As Byte)

        C_Data.ExecuteSQL(
                "INSERT INTO PASSWORD_DPAPI_KEYS (NT_USERNAME, MACHINE_NAME, MASTER_KEY_ENCRYPTED) VALUES (@NTUsername, @MachineName, @blobBytes)",
                {
                    C_Data.ParBindNVarCh("NTUsername", 100, Environment.UserName),
                    C_Data.ParBindNVarCh("MachineName", 100, Environment.MachineName),
                    C_Data.ParBindVarBinary("blobBytes", pKey)
                })

    End Sub

    ''' <summary>
    ''' Toggles DPAPI depending on the current shared state and returns True only when the switch
    ''' completed.
    ''' </summary>
    Public Shared Function ActivateDPAPIPassword(parentFrm As Form) As Boolean

        If C_SharedData.DPAPIEnabled = False Then
            'Aktivieren

            Dim lRes As MsgBoxResult = C_MssgBox.ucMssgBox("Möchten Sie die erweiterte Passwortverschlüsselung (DPAPI) aktivieren?" & vbNewLine & vbNewLine & "Hinweis: Nach der Aktivierung müssen alle Passwörter neu verschlüsselt werden." & vbNewLine & "Das Master-Passwort kann nicht wiederhergestellt werden. Bitte bewahren Sie es sicher auf.", ucMssgBoxTyp.YesNo)
            If lRes <> MsgBoxResult.Yes Then Return False

            Dim lMasterPassword = C_Password.SetNewPassword("Master-Passwort")

            If String.IsNullOrEmpty(lMasterPassword) = True Then Return False

            Dim Erros As List(Of String) = New List(Of String)

            ' All columns are migrated before any option changes, so a failed migration is rolled
            ' back and DPAPI stays off.
            If MigrateToENC2(parentFrm, lMasterPassword, Erros) = False Then

                C_MssgBox.ucMssgBox($"Fehler bei der Migration der Passwörter:" & vbNewLine & String.Join(vbNewLine, Erros), ucMssgBoxTyp.Wichtig)
                Return False
            End If

            ' The token is derived from the new master password. Later initializations and
            ' confirmations verify against it.
            Dim DPAPIVerificationToken As String = C_PasswordEncryption.CreateVerificationToken(lMasterPassword)

            ' The options must be written before CreateDPAPIRecord, because its InitializeDPAPI
            ' call reads DPAPI_ENABLED and the token from them.
            C_Optionen.SetText("DPAPI_VERIFICATION_TOKEN", DPAPIVerificationToken)
            C_Optionen.SetNumber("DPAPI_ENABLED", 1)

            CreateDPAPIRecord(lMasterPassword)

            C_MssgBox.ucMssgBox("Die erweiterte Passwortverschlüsselung wurde erfolgreich aktiviert.", ucMssgBoxTyp.Info)


        Else
            'Deaktivieren

            Dim lRes As MsgBoxResult = C_MssgBox.ucMssgBox("Möchten Sie die erweiterte Passwortverschlüsselung (DPAPI) deaktivieren?" & vbNewLine & vbNewLine & "Hinweis: Zur Bestätigung ist das Master-Passwort erforderlich." & vbNewLine & "Alle Passwörter werden wieder mit der Standardverschlüsselung gespeichert.", ucMssgBoxTyp.YesNo)
            If lRes <> MsgBoxResult.Yes Then Return False

            Dim lMasterPassword = C_Password.SetNewPassword("Master-Passwort zur Bestätigung")

            If String.IsNullOrEmpty(lMasterPassword) = True Then Return False

            Dim DPAPIVerificationToken As String = C_Optionen.GetText("DPAPI_VERIFICATION_TOKEN")

            ' Deactivation requires the correct master password, since it is needed to decrypt
            ' every "ENC2:" value.
            If C_PasswordEncryption.VerifyMasterPassword(lMasterPassword, DPAPIVerificationToken) = False Then
                C_MssgBox.ucMssgBox("Das eingegebene Master-Passwort ist ungültig. Deaktivierung abgebrochen.", ucMssgBoxTyp.Wichtig)
                Return False
            End If

            Dim Erros As List(Of String) = New List(Of String)

            If MigrateToLegacy(parentFrm, lMasterPassword, Erros) = False Then

                C_MssgBox.ucMssgBox($"Fehler bei der Migration der Passwörter:" & vbNewLine & String.Join(vbNewLine, Erros), ucMssgBoxTyp.Wichtig)
                Return False
            End If

            ' The options are reset only after a successful migration back to the legacy format.
            C_Optionen.SetNumber("DPAPI_ENABLED", 0)
            C_Optionen.SetText("DPAPI_VERIFICATION_TOKEN", "")

            ' Removes the key rows of all users and machines, not only the current one.
            C_Data.ExecuteSQL("DELETE FROM PASSWORD_DPAPI_KEYS")

            ' With DPAPI_ENABLED now 0, initialization clears the master password from
            ' C_SharedData.
            InitializeDPAPI()

            C_MssgBox.ucMssgBox("Die erweiterte Passwortverschlüsselung wurde erfolgreich deaktiviert.", ucMssgBoxTyp.Info)

        End If

        Return True

    End Function

    ''' <summary>
    ''' Decrypts each "ENC2:" value with the master password and re-encrypts it with the column's
    ''' legacy key and IV. All changes happen in one transaction.
    ''' </summary>
    Private Shared Function MigrateToLegacy(parentFrm As Form, pMasterPassword As String, ByRef pErrors As List(Of String)) As Boolean

        ' These trackers hold the last table, column and row touched, so the error message points
        ' at the value that failed.
        Dim lId As Integer = 0
        Dim lTable As String = ""
        Dim lColumn As String = ""

        Try
            WaitFormDialog.ShowForm(parentFrm, "Bitte warten ...", "Password encryption...")

            C_Data.BeginTransaction()

            Dim passwordColumns As List(Of PasswordColumnDef) = getPasswordColumns()

            ' --- Re-encrypt string columns ---
            For Each colDef In passwordColumns

                WaitFormDialog.SetWaitFormDescription($"Password in [{colDef.TableName}]")

                Dim extraWhere = If(String.IsNullOrEmpty(colDef.WhereClause), "", $" AND {colDef.WhereClause}")

                lTable = colDef.TableName
                lColumn = colDef.ColumnName

                ' Only values with the "ENC2:" prefix are selected, so rows already in legacy form
                ' stay untouched.
                Dim dt = C_Data.Table(
                    $"SELECT {colDef.PrimaryKey}, {colDef.ColumnName} " &
                    $"FROM {colDef.TableName} " &
                    $"WHERE {colDef.ColumnName} LIKE '{"ENC2"}:%'" & extraWhere)

                Dim Anz = dt.Rows.Count
                Dim i = 0

                For Each row As DataRow In dt.Rows

                    i += 1
                    WaitFormDialog.SetWaitFormDescription($"Password in [{colDef.TableName}] ... {i} / {Anz} ")

                    Dim oldValue As String = row(colDef.ColumnName).ToString()

                    ' CInt requires every listed primary key to be an integer.
                    lId = CInt(row(colDef.PrimaryKey))

                    ' Substring(5) removes the five-character "ENC2:" prefix before decryption.
                    Dim newEnc As String = C_PasswordEncryption.EncryptSimple(
                        C_PasswordEncryption.DecryptPassword(oldValue.Substring(5), pMasterPassword),
                        colDef.LegacyKey,
                        colDef.LegacyIv)

                    ' The parameter length equals the new value's length, so values of any size
                    ' bind.
                    C_Data.ExecuteSQL(
                        $"UPDATE {colDef.TableName} " &
                        $"SET {colDef.ColumnName} = @newValue " &
                        $"WHERE {colDef.PrimaryKey} = @pkValue",
                        {
                            C_Data.ParBindNVarCh("newValue", newEnc.Length, newEnc),
                            C_Data.ParBindInt32("pkValue", lId)
                        })

                Next
            Next

            C_Data.Commit()

            WaitFormDialog.CloseForm()

            Return True

        Catch ex As Exception
            WaitFormDialog.CloseForm()
            ' One failure rolls back every column updated so far, and the database keeps its
            ' previous format.
            C_Data.Rollback()
            pErrors.Add($"Table [{lTable}] | Column [{lColumn}] | RowID [{lId}]" & vbNewLine & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Re-encrypts every non-empty value without the "ENC2:" prefix under the master password, all
    ''' in one transaction.
    ''' </summary>
    Private Shared Function MigrateToENC2(parentFrm As Form, pMasterPassword As String, ByRef pErrors As List(Of String)) As Boolean

        Dim lId As Integer = 0
        Dim lTable As String = ""
        Dim lColumn As String = ""

        Try
            WaitFormDialog.ShowForm(parentFrm, "Bitte warten ...", "Password encryption...")

            C_Data.BeginTransaction()

            Dim passwordColumns As List(Of PasswordColumnDef) = getPasswordColumns()

            ' --- Re-encrypt string columns ---
            For Each colDef In passwordColumns

                WaitFormDialog.SetWaitFormDescription($"Password in [{colDef.TableName}]")

                Dim extraWhere = If(String.IsNullOrEmpty(colDef.WhereClause), "", $" AND {colDef.WhereClause}")

                lTable = colDef.TableName
                lColumn = colDef.ColumnName

                ' Null and empty values are skipped, and values already starting with "ENC2:" are
                ' excluded, so running it twice causes no double encryption.
                Dim dt = C_Data.Table(
                    $"SELECT {colDef.PrimaryKey}, {colDef.ColumnName} " &
                    $"FROM {colDef.TableName} " &
                    $"WHERE {colDef.ColumnName} IS NOT NULL AND {colDef.ColumnName} != '' " &
                    $"AND {colDef.ColumnName} NOT LIKE '{"ENC2"}:%'" & extraWhere)

                Dim Anz = dt.Rows.Count
                Dim i = 0

                For Each row As DataRow In dt.Rows

                    i += 1
                    WaitFormDialog.SetWaitFormDescription($"Password in [{colDef.TableName}] ... {i} / {Anz} ")

                    Dim oldValue As String = row(colDef.ColumnName).ToString()

                    lId = CInt(row(colDef.PrimaryKey))

                    Dim pwd = C_PasswordEncryption.DecryptSimple(
                        oldValue,
                        colDef.LegacyKey,
                        colDef.LegacyIv)

                    Dim plainText As String

                    ' When DecryptSimple returns "---", the stored text itself is encrypted
                    ' instead of a decrypted value.
                    If pwd = "---" Then
                        plainText = oldValue
                    Else
                        plainText = pwd
                    End If

                    ' The prefix is added here, and MigrateToLegacy strips it again before
                    ' decrypting.
                    Dim newEnc As String = "ENC2:" & C_PasswordEncryption.EncryptPassword(plainText, pMasterPassword)

                    C_Data.ExecuteSQL(
                        $"UPDATE {colDef.TableName} " &
                        $"SET {colDef.ColumnName} = @newValue " &
                        $"WHERE {colDef.PrimaryKey} = @pkValue",
                        {
                            C_Data.ParBindNVarCh("newValue", newEnc.Length, newEnc),
                            C_Data.ParBindInt32("pkValue", lId)
                        })

                Next
            Next

            C_Data.Commit()

            WaitFormDialog.CloseForm()

            Return True

        Catch ex As Exception
            WaitFormDialog.CloseForm()
            C_Data.Rollback()
            pErrors.Add($"Table [{lTable}] | Column [{lColumn}] | RowID [{lId}]" & vbNewLine & ex.Message)
            Return False
        End Try

    End Function

    Private Shared Function getPasswordColumns() As List(Of PasswordColumnDef)

        ' The OPTIONEN entries share one column, and their WhereClause is appended with AND so
        ' that only the named property rows are migrated.
        Return New List(Of PasswordColumnDef) From {
                New PasswordColumnDef("USERS", "BEV_PASSWORD", "ID"),
                New PasswordColumnDef("USERS", "APP_PASSWORD", "ID"),
                New PasswordColumnDef("EINST_EMAIL", "PASSWORD", "ID"),
                New PasswordColumnDef("EINST_EMAIL", "INBOX_PASSWORD", "ID"),
                New PasswordColumnDef("T_NEWS_TARGETS", "CREDENTIAL_CONFIG_PATH", "ID"),
                New PasswordColumnDef("T_NEWS_TARGETS", "SERVICE_ACCOUNT_ID", "ID"),
                New PasswordColumnDef("ADR", "JALVEVIA_PASSWORT", "ID"),
                New PasswordColumnDef("ADR", "EUDR_PASSWORT", "ID"),
                New PasswordColumnDef("OPTIONEN", "TEXT_VALUE", "ID", "PROPERTY_NAME = 'PROXY_PASSWORD'"),
                New PasswordColumnDef("OPTIONEN", "TEXT_VALUE", "ID", "PROPERTY_NAME = 'GEO_PASSWORD'"),
                New PasswordColumnDef("OPTIONEN", "TEXT_VALUE", "ID", "PROPERTY_NAME = 'OAUTH_CLIENT_SECRET'")
            }

    End Function

    ''' <summary>
    ''' Describes one password column for the migrations. The optional arguments default to an empty
    ''' filter and to the same legacy key and IV that PasswordEncryptSet uses by default.
    ''' </summary>
    Private Structure PasswordColumnDef
        Public TableName As String
        Public ColumnName As String
        Public PrimaryKey As String
        Public LegacyKey As String
        Public LegacyIv As String
        Public WhereClause As String

        Public Sub New(pTable As String,
                   pColumn As String,
                   pPrimaryKey As String,
                   Optional pWhereClause As String = "",
                   Optional pLegacyKey As String = "Midetor",
                   Optional pLegacyIv As String = "Midetor_vector")
            Me.TableName = pTable
            Me.ColumnName = pColumn
            ' An empty WhereClause means no extra filter is added to the migration queries.
            Me.WhereClause = pWhereClause
            Me.PrimaryKey = pPrimaryKey
            Me.LegacyKey = pLegacyKey
            Me.LegacyIv = pLegacyIv
        End Sub
    End Structure


#End Region

#End Region

End Class
