' Edits one row of EINST_EMAIL mail settings inside a user control; the row is chosen by property
' name, an optional user and an optional profile name. Run stores the property name and user and
' localizes the control. RefreshData then reads the row through LoadEmailSetting, fills the fields
' and returns the row. SaveData looks up the same row again and writes the field values back. Both
' queries build their WHERE clause from _propertyName, _userID and _profileName, so these must be
' set before either call; checkbox handlers reload or clear credentials and call LockFields, which
' locks and requires fields from the current choices.
Imports ObraBex
Public Class ucEmailSettings

    Private _propertyName As String
    ''' <summary>
    ''' A value of 0 selects rows whose ID_USERS is NULL; any other value filters on that user.
    ''' </summary>
    Private _userID As Integer = 0
    ''' <summary>
    ''' An empty value selects rows with a NULL PROFILE_NAME.
    ''' </summary>
    Private _profileName As String = ""


    ''' <summary>
    ''' The attribute keeps the designer from writing this value into form code, so it is only set
    ''' at run time.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    WriteOnly Property ID_User As Integer
        Set(value As Integer)
            _userID = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    WriteOnly Property ProfileName As String
        Set(value As String)
            _profileName = value
        End Set
    End Property

    ''' <summary>
    ''' Gives the sender address for the chosen credential mode: the manual From field when manual
    ''' credentials are in use, otherwise the address RefreshData read from the current directory
    ''' user.
    ''' </summary>
    ReadOnly Property UserEmail As String
        Get
            If Not uccMailCredentialSystem.ValueChecked Then
                Return uctMailMailFrom.Value
            Else
                Return uctMailSystemFrom.Value
            End If
        End Get
    End Property

    ReadOnly Property UseSystemCredetntials As Boolean
        Get
            Return uccMailCredentialSystem.ValueChecked
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Must run before RefreshData or SaveData, since both build their queries from the property
    ''' name and user stored here; it overwrites any value set earlier through ID_User.
    ''' </summary>
    Public Sub Run(pPropertyName As String, pUserID As Integer)
        _propertyName = pPropertyName
        _userID = pUserID
        uctMailPassword.valuePasswordChar = "*"
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucEmailSettings", True)
    End Sub

    ' A function of its own: where the directory library is missing (Mono), loading it fails inside RefreshData's Try.
    Private Shared Function CurrentUserPrincipal() As Object
        Return DirectoryServices.AccountManagement.UserPrincipal.Current
    End Function

    Public Function RefreshData() As DataRow
        ' The error panel is hidden first so that a message from an earlier refresh does not stay
        ' visible when the directory lookup now succeeds.
        peSystemErrorInfo.Visible = False
        lcSystemErrorInfo.Visible = False
        Dim datLoad As DataRow = LoadEmailSetting()
        Dim useSystemCredential As Boolean = CBool(datLoad("USE_SYSTEM_SETTINGS"))

        Try
            ' UserPrincipal is typed Object, so EmailAddress and UserPrincipalName are resolved
            ' late, at run time. Any failure here only shows the error panel; the stored settings
            ' below are still loaded.
            Dim UserPrincipal = CurrentUserPrincipal()
            uctMailSystemFrom.Value = UserPrincipal.EmailAddress
            uctMailSystemUsername.Value = UserPrincipal.UserPrincipalName
            UserPrincipal = Nothing
        Catch ex As Exception
            peSystemErrorInfo.Visible = True
            lcSystemErrorInfo.Text = MidetorLocCore.C_Loc.MeldungText("IN-GL-34{" & vbCrLf & ex.Message & "}")
            lcSystemErrorInfo.Visible = True
        End Try

        ' Both credential boxes are set explicitly so that exactly one mode is checked. Stored
        ' credentials are filled only in manual mode; in system mode the system fields filled
        ' above are used.
        uccMailCredentialSystem.ValueChecked = useSystemCredential
        uccMailCredentialManual.ValueChecked = Not uccMailCredentialSystem.ValueChecked
        If Not useSystemCredential Then
            uctMailMailFrom.Value = datLoad("MAIL_FROM").ToString
            uctMailPassword.Value = LanreTo.C_Password.PasswordDecryptGet(datLoad("PASSWORD").ToString, "<password-key>", "<password-vector>")
            uctMailUsername.Value = datLoad("USERNAME").ToString
        End If
        uctMailHost.Value = datLoad("HOST").ToString
        uctMailPort.Value = datLoad("PORT").ToString
        uccMailSSL.ValueChecked = CBool(datLoad("USE_SSL"))
        uctMailDomain.Value = datLoad("DOMAIN").ToString
        ' Each protocol box is checked when SEND_PROTOCOL equals its enum value; a stored value
        ' that matches none of them leaves all four unchecked.
        uccUseMailSmtpNet.ValueChecked = datLoad("SEND_PROTOCOL") = CalbeTra.C_MailConfigaration.SendProtocol.DotNet
        uccUseMailSmtp.ValueChecked = datLoad("SEND_PROTOCOL") = CalbeTra.C_MailConfigaration.SendProtocol.SmtpClient
        uccUseMailGraphApi.ValueChecked = datLoad("SEND_PROTOCOL") = CalbeTra.C_MailConfigaration.SendProtocol.GraphApi
        uccUseMailEWS.ValueChecked = datLoad("SEND_PROTOCOL") = CalbeTra.C_MailConfigaration.SendProtocol.EWS
        uccMailOAuth.ValueChecked = CBool(datLoad("SEND_AUTH_TYPE"))
        ' Runs last so that locks and cleared fields reflect the loaded choices; with EWS checked
        ' it empties the port and unchecks SSL and OAuth, even if the row stored them.
        LockFields()

        Return datLoad
    End Function


    Public Function SaveData() As Integer
        Dim ID As Integer = 0
        Dim sSQL As String
        Dim dat_Admin As DataTable

        ' Uses the same filter as LoadEmailSetting, so the ID found belongs to the row that
        ' RefreshData showed; with no match, ID stays 0 and is passed on as 0.
        sSQL = "SELECT ID FROM EINST_EMAIL " _
                     & " WHERE PROPERTY_NAME='" & Replace(_propertyName, "'", "''") & "' " _
                     & " AND " & If(_userID = 0, " EINST_EMAIL.ID_USERS IS NULL ", " EINST_EMAIL.ID_USERS = 0" & _userID) _
                     & " AND " & If(_profileName = "", " EINST_EMAIL.PROFILE_NAME IS NULL ", String.Format(" EINST_EMAIL.PROFILE_NAME = '{0}'", Replace(_profileName, "'", "''")))

        dat_Admin = DorlaVex.C_Data.Table(sSQL)
        If dat_Admin.Rows.Count > 0 Then
            ID = dat_Admin.Rows(0)("ID")
        End If
        dat_Admin = Nothing

        Dim useSystemCredetials As Boolean = uccMailCredentialSystem.ValueChecked

        ' Later checks override earlier ones, so the order sets precedence: SmtpNet (-1) over Smtp
        ' (0) over EWS (2) over Graph API (1). If none is checked, the value is 0; for example,
        ' Graph API and EWS both checked store 2.
        Dim useSendProtocol As Integer = 0
        If (uccUseMailGraphApi.ValueChecked) Then useSendProtocol = 1
        If (uccUseMailEWS.ValueChecked) Then useSendProtocol = 2
        If (uccUseMailSmtp.ValueChecked) Then useSendProtocol = 0
        If (uccUseMailSmtpNet.ValueChecked) Then useSendProtocol = -1

        ' In system mode, the password, From and username pairs get an empty column name instead
        ' of their own. A blank password is passed as an empty string rather than encrypted.
        LanviVo.C_Layout.ExecuteFormatSQL("EINST_EMAIL", "ID", ID,
        {
            { "PROPERTY_NAME", _propertyName} _
            , {"PROFILE_NAME", _profileName} _
            , {"HOST", uctMailHost} _
            , {"PORT", uctMailPort} _
            , {"DOMAIN", uctMailDomain} _
            , {If(useSystemCredetials, "", "PASSWORD"), If(uctMailPassword.Value = "", "", LanreTo.C_Password.PasswordEncryptSet(uctMailPassword.Value, "<password-key>", "<password-vector>"))} _
            , {If(useSystemCredetials, "", "MAIL_FROM"), uctMailMailFrom} _
            , {If(useSystemCredetials, "", "USERNAME"), uctMailUsername} _
            , {"USE_SYSTEM_SETTINGS", IIf(useSystemCredetials, 1, 0)} _
            , {"SEND_PROTOCOL", useSendProtocol} _
            , {"SEND_AUTH_TYPE", If(uccMailOAuth.ValueChecked, 1, 0)} _
            , {"USE_SSL", uccMailSSL}
            })


        ' ID_USERS is set in a separate statement, only for a positive user, using the ID looked
        ' up before the save.
        If _userID > 0 Then
            DorlaVex.C_Data.ExecuteSQL($"UPDATE EINST_EMAIL SET ID_USERS = {_userID} WHERE ID = {ID}")
        End If
        Return ID
    End Function

    Private Function LoadEmailSetting() As DataRow
        ' The one-row derived table M carries the property name, and the left join attaches any
        ' matching settings. With _userID 0 and no profile, a property without a row still yields
        ' one row of NULLs, because the null-extended columns pass both IS NULL tests. ISNULL then
        ' gives the flag and protocol columns 0 (USE_OUTLOOK gets 1), and ToString turns the other
        ' NULLs into empty strings.
        Dim dat As DataTable = DorlaVex.C_Data.Table(" SELECT EINST_EMAIL.ID " _
                                         & " , EINST_EMAIL.PROPERTY_NAME " _
                                         & " , EINST_EMAIL.HOST" _
                                         & " , EINST_EMAIL.DOMAIN" _
                                         & " , EINST_EMAIL.PORT" _
                                         & " , EINST_EMAIL.MAIL_FROM " _
                                         & " , EINST_EMAIL.USERNAME" _
                                         & " , EINST_EMAIL.PASSWORD" _
                                         & " , ISNULL(EINST_EMAIL.SEND_PROTOCOL,0) SEND_PROTOCOL " _
                                         & " , ISNULL(EINST_EMAIL.SEND_AUTH_TYPE,0) SEND_AUTH_TYPE " _
                                         & " , ISNULL(EINST_EMAIL.USE_SSL,0) USE_SSL" _
                                         & " , ISNULL(EINST_EMAIL.USE_SYSTEM_SETTINGS,0) USE_SYSTEM_SETTINGS" _
                                         & " , ISNULL(EINST_EMAIL.USE_DELIVERY_NOTIFICATION,0) USE_DELIVERY_NOTIFICATION" _
                                         & " , EINST_EMAIL.INBOX_HOST" _
                                         & " , EINST_EMAIL.INBOX_PORT" _
                                         & " , EINST_EMAIL.INBOX_USERNAME" _
                                         & " , EINST_EMAIL.INBOX_PASSWORD" _
                                         & " , ISNULL(EINST_EMAIL.INBOX_PROTOCOL,0) INBOX_PROTOCOL " _
                                         & " , ISNULL(EINST_EMAIL.INBOX_AUTH_TYPE,0) INBOX_AUTH_TYPE " _
                                         & " , ISNULL(EINST_EMAIL.INBOX_USE_SSL,0) INBOX_USE_SSL " _
                                         & " , ISNULL(EINST_EMAIL.USE_OUTLOOK,1) USE_OUTLOOK" _
                                         & " , EINST_EMAIL.MAILBOX " _
                                         & " , EINST_EMAIL.INBOX_FOLDER" _
                                         & " , EINST_EMAIL.OUTLOOK_ACCOUNT " _
                                         & " FROM " _
                                         & " (select '" & Replace(_propertyName, "'", "''") & "' PROPERTY) M " _
                                         & " LEFT JOIN EINST_EMAIL ON EINST_EMAIL.PROPERTY_NAME = M.PROPERTY " _
                                         & " WHERE " & If(_userID = 0, " EINST_EMAIL.ID_USERS IS NULL ", " EINST_EMAIL.ID_USERS = 0" & _userID) _
                                         & " AND " & If(_profileName = "", " EINST_EMAIL.PROFILE_NAME IS NULL ", String.Format(" EINST_EMAIL.PROFILE_NAME = '{0}'", Replace(_profileName, "'", "''"))))

        ' When the filter removes every row, for example for a user or profile with no saved
        ' settings, a default row with ID 0 is added to the table so that callers can always index
        ' Rows(0).
        If dat.Rows.Count = 0 Then
            Dim datNew As DataRow = dat.NewRow
            datNew("PROPERTY_NAME") = _propertyName
            datNew("ID") = 0
            datNew("USE_SSL") = False
            datNew("USE_SYSTEM_SETTINGS") = False
            datNew("USE_DELIVERY_NOTIFICATION") = False
            datNew("USE_OUTLOOK") = True
            datNew("SEND_PROTOCOL") = 0
            datNew("SEND_AUTH_TYPE") = False
            datNew("INBOX_USE_SSL") = False
            datNew("INBOX_PROTOCOL") = 0
            datNew("INBOX_AUTH_TYPE") = False
            dat.Rows.Add(datNew)
        End If

        Return dat.Rows(0)
    End Function

    ''' <summary>
    ''' OAuth forces manual credentials and turns off the .NET SMTP option, then reloads the stored
    ''' manual credentials through the other handler. Graph API without OAuth clears username and
    ''' password, which LockFields then locks as not required.
    ''' </summary>
    Private Sub uccMailOAuth_ValueChanged() Handles uccMailOAuth.ValueChanged, uccUseMailSmtpNet.ValueChanged, uccUseMailGraphApi.ValueChanged, uccUseMailEWS.ValueChanged
        If uccMailOAuth.ValueChecked Then
            uccMailCredentialManual.ValueChecked = True
            uccUseMailSmtpNet.ValueChecked = False
            uccMailVersandSystem_ValueChanged()
        ElseIf uccUseMailGraphApi.ValueChecked Then
            uctMailPassword.Value = ""
            uctMailUsername.Value = ""
        End If
        LockFields()
    End Sub

    ''' <summary>
    ''' Switching to system credentials empties the manual fields. Switching back re-reads the
    ''' stored row and decrypts the password, which discards any unsaved edits.
    ''' </summary>
    Private Sub uccMailVersandSystem_ValueChanged() Handles uccMailCredentialSystem.ValueChanged, uccMailCredentialManual.ValueChanged
        If uccMailCredentialSystem.ValueChecked Then
            uctMailMailFrom.Value = ""
            uctMailUsername.Value = ""
            uctMailPassword.Value = ""
        Else
            Dim datValueCredential As DataRow = LoadEmailSetting()
            uctMailMailFrom.Value = datValueCredential("MAIL_FROM").ToString
            uctMailPassword.Value = LanreTo.C_Password.PasswordDecryptGet(datValueCredential("PASSWORD").ToString, "<password-key>", "<password-vector>")
            uctMailUsername.Value = datValueCredential("USERNAME").ToString
            datValueCredential = Nothing
        End If
        LockFields()
    End Sub

    ''' <summary>
    ''' Derives lock and required flags from the current checkboxes alone, so it can be called after
    ''' any change. OAuth locks both credential-mode boxes; system credentials lock From, username
    ''' and password; Graph API always locks username and password.
    ''' </summary>
    Private Sub LockFields()
        uccMailCredentialSystem.ValueLock = uccMailOAuth.ValueChecked
        uccMailCredentialManual.ValueLock = uccMailOAuth.ValueChecked
        uctMailMailFrom.ValueLock = uccMailCredentialSystem.ValueChecked
        uctMailMailFrom.ValueRequired = Not uccMailCredentialSystem.ValueChecked
        If uccUseMailGraphApi.ValueChecked Then
            uctMailUsername.ValueLock = True
            uctMailUsername.ValueRequired = False
            uctMailPassword.ValueLock = True
            uctMailPassword.ValueRequired = False
        Else
            uctMailUsername.ValueLock = uccMailCredentialSystem.ValueChecked
            uctMailUsername.ValueRequired = Not uccMailCredentialSystem.ValueChecked
            uctMailPassword.ValueLock = uccMailCredentialSystem.ValueChecked
            uctMailPassword.ValueRequired = Not uccMailCredentialSystem.ValueChecked
        End If
        uctMailPort.ValueLock = uccUseMailEWS.ValueChecked
        uccMailSSL.ValueLock = uccUseMailEWS.ValueChecked
        uccMailOAuth.ValueLock = uccUseMailEWS.ValueChecked
        ' Under EWS, port, SSL and OAuth are cleared as well as locked, so these values are saved
        ' empty or unchecked.
        If uccUseMailEWS.ValueChecked Then
            uctMailPort.Value = ""
            uccMailSSL.ValueChecked = False
            uccMailOAuth.ValueChecked = False
        End If

    End Sub

End Class
