' Sends push notifications through Firebase Cloud Messaging for one row of T_NEWS_TARGETS, either
' to a topic or to a single device token. The constructor loads the project ID, the credential
' file path and the service account ID, decrypting the last two with settings taken from the DPAPI
' option and the master key stored for the current user and machine. InitData then creates or
' reuses the process-wide default Firebase app, which both send methods rely on through
' FirebaseMessaging.DefaultInstance, and Close deletes it. Failures are recorded through the
' inherited error messages instead of being thrown, and each send returns an empty string when it
' fails.
Imports FirebaseAdmin
Imports FirebaseAdmin.Auth
Imports FirebaseAdmin.Messaging
Imports Google.Apis.Auth.OAuth2
Imports CalbeTra
Imports SoltaRo.DALLogistik

Public Class C_FirebaseNotification
    Inherits C_ValidData


    ''' <summary>
    ''' The path and account ID stay Nothing when their column is empty, while the project ID
    ''' becomes an empty string; VB compares Nothing equal to "", so ValidData treats both cases the
    ''' same.
    ''' </summary>
    Private ReadOnly _CredentialConfigPath, _ProjectId, _ServiceAccountId As String

    Private _firebaseApp As FirebaseAdmin.FirebaseApp


    Sub New(pNewsTargetID As Integer)
        ' The ID is appended after a literal 0, so target 12 produces ID=012, which compares equal
        ' to 12. If no row matches, all three fields keep their defaults.
        Dim pTable As DataTable = C_Data.Table("SELECT CREDENTIAL_CONFIG_PATH , PROJECT_ID, SERVICE_ACCOUNT_ID FROM T_NEWS_TARGETS WHERE ID=0" & pNewsTargetID)
        If pTable.Rows.Count > 0 Then
            _ProjectId = pTable.Rows(0).Item("PROJECT_ID").ToString()
            If pTable.Rows(0).Item("CREDENTIAL_CONFIG_PATH").ToString() <> "" Then
                _CredentialConfigPath = C_PasswordEncryption.getPasswordDecrypt(pTable.Rows(0).Item("CREDENTIAL_CONFIG_PATH").ToString(), IsDPAPIEnabled(), DPAPIMasterPassword(), "Midetor", "Midetor_vector")
            End If
            If pTable.Rows(0).Item("SERVICE_ACCOUNT_ID").ToString() <> "" Then
                _ServiceAccountId = C_PasswordEncryption.getPasswordDecrypt(pTable.Rows(0).Item("SERVICE_ACCOUNT_ID").ToString(), IsDPAPIEnabled(), DPAPIMasterPassword(), "Midetor", "Midetor_vector")
            End If
        End If
        pTable = Nothing
    End Sub


    Public Function InitData() As Boolean
        Try
            ' Because the default app is shared by the whole process, a second instance reuses the
            ' first app's credentials and project, even if its own target differs.
            ' FirebaseApp.Create with no name registers the new app as the default.
            If FirebaseApp.DefaultInstance Is Nothing Then
                Dim appOptions = New AppOptions() With {
            .Credential = CredentialFactory.FromFile(Of ServiceAccountCredential)(_CredentialConfigPath).ToGoogleCredential(),
            .ProjectId = _ProjectId,
            .ServiceAccountId = _ServiceAccountId
        }
                _firebaseApp = FirebaseApp.Create(appOptions)
            Else
                _firebaseApp = FirebaseApp.DefaultInstance
            End If
        Catch ex As Exception
            AddErrorMsg("Firebase Initialization " & vbCrLf &
                              "Fehler: " & ex.Message.ToString)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' This requires a successful InitData first, or _firebaseApp is Nothing. Deleting the default
    ''' app means the next InitData builds a new one.
    ''' </summary>
    Public Sub Close()
        _firebaseApp.Delete()
    End Sub

    ''' <summary>
    ''' The checks stop at the first failure, so only one message is added per call. IO.File.Exists
    ''' returns False for a Nothing path, which covers an empty credential column.
    ''' </summary>
    Public Overrides Function ValidData() As Boolean
        CleaErrors()
        If IO.File.Exists(_CredentialConfigPath) = False Then
            AddErrorMsg("Path for Credential Config does not exist [" & _CredentialConfigPath & "]" & "$")
            Return False
        End If
        If _ProjectId = "" Then
            AddErrorMsg("ProjectId is not filled" & "$")
            Return False
        End If
        If _ServiceAccountId = "" Then
            AddErrorMsg("ServiceAccountId is not filled" & "$")
            Return False
        End If
        ' When all three fields are present, the result comes from the base class's IsValid.
        Return IsValid
    End Function


    Public Function SendNotificationTopic(topic As String, title As String, body As String, imgURL As String) As String
        Dim message As New Message With {
            .Notification = New Notification With {
                .Title = title,
                .Body = body
            },
            .Topic = topic
        }
        If imgURL <> "" Then
            message.Notification.ImageUrl = imgURL
        End If
        ' Send a message to the devices subscribed to the provided topic.
        Try
            ' Task.Run with .Result blocks the caller until the send completes. A failure then
            ' arrives wrapped in an AggregateException, so it normally reaches the general Catch.
            ' On success the returned message name is reduced to its trailing ID.
            Dim messageId As String = GetMessageID(Task.Run(Function() FirebaseMessaging.DefaultInstance.SendAsync(message)).Result)
            Return messageId
        Catch fbEx As FirebaseMessagingException
            AddErrorMsg("FirebaseError Notification Topic " &
                              vbCrLf & "Code: " & fbEx.ErrorCode.ToString &
                              vbCrLf & "Fehler: " & fbEx.Message.ToString)
        Catch ex As Exception
            AddErrorMsg("Error Notification Topic " & vbCrLf &
                              If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
        End Try
        Return ""
    End Function
    Public Function SendNotificationToken(token As String, title As String, body As String, imgURL As String) As String
        Dim message As New Message With {
            .Notification = New Notification With {
                .Title = title,
                .Body = body
            },
            .Token = token
        }
        If imgURL <> "" Then
            message.Notification.ImageUrl = imgURL
        End If
        Try
            Dim messageId As String = GetMessageID(Task.Run(Function() FirebaseMessaging.DefaultInstance.SendAsync(message)).Result)
            Return messageId
        Catch fbEx As FirebaseMessagingException
            AddErrorMsg("FirebaseError Notification Token " &
                              vbCrLf & "Code: " & fbEx.MessagingErrorCode.ToString &
                              vbCrLf & "Fehler: " & fbEx.Message.ToString)
        Catch ex As Exception
            ' This unwraps the first inner exception of an AggregateException, which is how a
            ' blocked .Result reports the real error, so that its messaging error code can be
            ' inspected.
            Dim fbEx As Exception = ex
            If TypeOf ex Is AggregateException Then
                Dim aggEx As AggregateException = TryCast(ex, AggregateException)
                If aggEx.InnerExceptions.Count > 0 Then
                    fbEx = aggEx.InnerExceptions(0)
                End If
            End If
            If TypeOf fbEx Is FirebaseMessagingException Then
                Dim fbMessagingEx As FirebaseMessagingException = CType(fbEx, FirebaseMessagingException)
                ' Unregistered or InvalidArgument means this token cannot receive messages. The
                ' token is deleted from FIREBASE_TOKENS, with any single quotes doubled, so later
                ' sends skip it; an error message is still added.
                If fbMessagingEx.MessagingErrorCode = MessagingErrorCode.Unregistered OrElse
                   fbMessagingEx.MessagingErrorCode = MessagingErrorCode.InvalidArgument Then
                    C_Data.ExecuteSQL("DELETE FROM FIREBASE_TOKENS WHERE TOKEN ='" & token.Replace("'", "''") & "' ")
                    AddErrorMsg("FirebaseError Notification - Invalid Token " &
                              vbCrLf & "Token: " & token &
                              vbCrLf & "Fehler: " & fbMessagingEx.Message)
                Else
                    AddErrorMsg("FirebaseError Notification  " &
                              vbCrLf & "Code: " & fbMessagingEx.MessagingErrorCode.ToString &
                              vbCrLf & "Fehler: " & fbMessagingEx.Message)
                End If
            Else
                AddErrorMsg("Error Notification Token " & vbCrLf &
                              If(fbEx.InnerException IsNot Nothing, fbEx.InnerException.Message, fbEx.Message))
            End If
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Get from verry long link part after character / regarding of end
    ''' projects/myapp/messages/5369453866214345619
    '''                          ------------------
    ''' </summary>
    ''' <param name="strValue"></param>
    ''' <returns></returns>
    Private Shared Function GetMessageID(strValue As String) As String
        ' For "projects/myapp/messages/5369453866214345619", LastIndexOf finds the final slash and
        ' the result is "5369453866214345619". A value with no slash yields "", which callers
        ' cannot tell apart from a failed send.
        If InStr(strValue, "/") > 0 Then
            Return strValue.Substring(strValue.LastIndexOf("/"c) + 1)
        End If
        Return ""
    End Function


    Private Function IsDPAPIEnabled() As Boolean
        ' The option counts as enabled only when its numeric value is exactly 1.
        Return C_LogistikDLL.OptionenGetNumber("DPAPI_ENABLED") = 1
    End Function

    Private Function DPAPIMasterPassword() As String
        Dim masterKey As String = ""
        Dim nt_username As String = Environment.UserName
        Dim machine_name As String = Environment.MachineName
        ' The master key is looked up by the current Windows user name and machine name, with
        ' quotes doubled. Only the first matching row is used.
        Dim pTable As DataTable = C_Data.Table($"SELECT MASTER_KEY_ENCRYPTED FROM PASSWORD_DPAPI_KEYS WHERE MASTER_KEY_ENCRYPTED is not null and NT_USERNAME = '{nt_username.Replace("'", "''")}' AND MACHINE_NAME = '{machine_name.Replace("'", "''")}'")
        If pTable.Rows.Count > 0 Then
            ' The stored key is a byte column, so it is Base64-encoded before being passed to
            ' DecryptMasterPassword.
            masterKey = Convert.ToBase64String(CType(pTable.Rows(0).Item("MASTER_KEY_ENCRYPTED"), Byte()))
        End If
        pTable = Nothing
        ' With no stored key the method returns "" without calling the decryptor, and the
        ' constructor passes that empty password along.
        If masterKey <> "" Then
            Return C_PasswordEncryption.DecryptMasterPassword(masterKey)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Creates a Firebase Auth user from fixed arguments through the default app, then creates a
    ''' custom token for the new uid and writes it to the console. Any exception is swallowed, so
    ''' the method reports neither success nor failure.
    ''' </summary>
    Private Shared Async Function CreateUser() As Task
        Try
            ' To create a custom token, just specify the user's uid.
            Dim userArgs As New UserRecordArgs With {
                .Email = "developer@mail.example",
                .EmailVerified = False,
                .PhoneNumber = "+10000000000",
                .Password = "<PASSWORD>",
                .DisplayName = "Test User",
                .Uid = "developer@mail.example",
                .Disabled = False
            }
            Dim userRecord = Await FirebaseAuth.DefaultInstance.CreateUserAsync(userArgs)
            Dim uid As String = userRecord.Uid

            Dim customToken As String = Await FirebaseAuth.DefaultInstance.CreateCustomTokenAsync(uid)
            Console.WriteLine(customToken)
        Catch ex As Exception
            'Do nothing
        End Try
    End Function


End Class
