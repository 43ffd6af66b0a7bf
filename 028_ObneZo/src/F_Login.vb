' Runs the login dialog. Run, called from F_Splash, fills the fields from shared session data; on
' the first start it may log in directly from an "ACL,user" command-line argument when that user
' matches the Windows account. Otherwise it shows the dialog modally, and handlers fill the user,
' substitute and organisation pickers from the USERS and ACL tables, with SetOrg keeping the
' organisation in step with whoever is chosen. bOK_Click checks the entries, writes the chosen IDs
' into C_SharedData and sets bolRun, which Run returns once the dialog closes. The password field
' is locked and its check skipped when the selected user is the Windows user or the session
' returns to a known user.
Imports CalbeTra
Imports CyvaTra.C_XML
Imports LanreTo
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports CyvaTra
Imports WfpSVGImageGallery

Public Class F_Login
    '-----------------
    '------------only Run Sub from F_Splash
    '-----------------
    Private bolRun As Boolean
    ''' <summary>
    ''' Name from C_Login.LogInWindowsUser, compared with the USERS short name (KURZ); when empty,
    ''' command-line login and the key combination in F_Login_KeyDown are both refused.
    ''' </summary>
    Private UserInWindows As String
    ''' <summary>
    ''' Copy of Run's argument, read later by bOK_Click to decide whether AfterLoginUser,
    ''' maintenance and the upgrade check run.
    ''' </summary>
    Private bolFirstLogin As Boolean
    Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer

    Public Function Run(ByVal pIsFirstLogin As Boolean) As Boolean
        bolFirstLogin = pIsFirstLogin
        UserInWindows = C_Login.LogInWindowsUser()

        sbTest.Visible = False
        sbTest2.Visible = False

        ucOrg.ValueModel = "438;601;-129;-390;25;76;64;202"
        txtPassword.valuePasswordChar = "*"

        uchUserName.Value = ""
        ' With no user in the session, the language comes from the ini file; otherwise the
        ' returning user's short name and ID are put back into the picker.
        If C_SharedData.ID_User = 0 Then
            C_Loc.SetLanguage(IniXmlConfigKey("wfpLanguage", C_SharedData.IniFilePath))
        Else      'letzer user nach Rückkehr aktivieren
            Dim dtUser As DataTable
            dtUser = C_Data.Table("SELECT KURZ FROM USERS WHERE ID = " & C_SharedData.ID_User)
            If dtUser.Rows.Count <> 0 Then
                uchUserName.Value = dtUser.Rows(0).Item("KURZ").ToString
                uchUserName.ValueID = C_SharedData.ID_User
            End If
            dtUser = Nothing
        End If

        Dim colText As Collection
        ' Loads the texts with IDs 6 and 152–157 into a collection keyed by ID as string, used for
        ' captions and button texts below.
        colText = C_Loc.LoadColString(0, "6,152,153,154,155,156,157", "")
        uchUserName.Language = C_Loc.Language
        uchVertreter.Language = C_Loc.Language
        ucOrg.Language = C_Loc.Language
        Me.Text = colText.Item("156")
        uchUserName.ValueCaption = colText.Item("152")
        txtPassword.ValueCaption = colText.Item("153")
        uchVertreter.ValueCaption = colText.Item("154")
        ucOrg.ValueCaption = colText.Item("6")
        bPassword.Text = colText.Item("155")
        bOK.Text = colText.Item("156")
        bAbrechen.Text = colText.Item("157")


        ' A returning user gets a filled, locked password field, so bOK_Click skips the password
        ' check for them.
        If C_SharedData.ID_User <> 0 Then   'nur bei Rückkehr
            txtPassword.Value = "11111"
            txtPassword.ValueLock = True
        Else
            txtPassword.ValueLock = False
        End If
        uchVertreter.Value = ""
        If C_SharedData.ID_USER_VERTRETER <> 0 Then
            Dim dtVertreter As DataTable
            dtVertreter = C_Data.Table("wfp_USERS_SEL",
                                       {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_USER_VERTRETER)})
            If dtVertreter.Rows.Count <> 0 Then
                uchVertreter.Value = dtVertreter.Rows(0).Item("KURZ")
                uchVertreter.ValueID = C_SharedData.ID_USER_VERTRETER
            End If
            dtVertreter = Nothing
        End If
        Dim dtOrg As DataTable
        dtOrg = C_Data.Table("wfp_ACL_ALL_SEL",
                                       {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)})
        ' With no ACL row for the session's ACL ID, the organisation is left blank; otherwise ID,
        ' number and short name are all set from the row.
        If dtOrg.Rows.Count = 0 Then
            ucOrg.Value = ""

        Else
            ucOrg.ValueID = C_SharedData.ID_ACL
            ucOrg.Value = dtOrg.Rows(0).Item("ACL").ToString
            ucOrg.ValueLong = dtOrg.Rows(0).Item("KURZ").ToString

        End If

        dtOrg = Nothing

        ' Only on the first call, waits for the configured number of milliseconds; a non-numeric
        ' value gives 0 and a negative one is used by its absolute value.
        If C_SharedData.ID_User = 0 Then    '1.Aufruf
            Dim strMetro As String = ""
            Dim inttime As Integer = 0
            strMetro = IniXmlConfigKey("LoginSplashOhneMetroTime", C_SharedData.IniFilePath)
            If IsNumeric(strMetro.ToString()) Then
                inttime = CInt(strMetro)
            Else
                inttime = 0
            End If
            System.Threading.Thread.Sleep(Math.Abs(inttime))
        End If

        ' Reset before the command-line attempt so a failed attempt falls through to the dialog.
        bolRun = False      ''-----

        '-----erstanmeldung

        Dim arguments() As String = Environment.GetCommandLineArgs

        ' Example: argument "12,40" has its comma at index 2, so "12" becomes the ACL ID and "40"
        ' the user ID; both must parse and user 40's KURZ must equal the Windows name.
        If (bolFirstLogin = True AndAlso arguments.Length = 2 AndAlso arguments(1).Contains(",")) Then
            Dim value As String = arguments(1).ToString
            Dim intArgACL As Integer
            Dim intArgUser As Integer
            If Integer.TryParse(value.Substring(0, value.IndexOf(",")), intArgACL) _
            AndAlso Integer.TryParse(value.Substring(value.IndexOf(",") + 1), intArgUser) _
            AndAlso IsWindowsUserID(intArgUser) Then
                C_SharedData.ID_ACL = intArgACL
                C_SharedData.ID_User = intArgUser
                ' AfterLoginUser gets True for a first login and False for the password flag; if
                ' it fails, both session IDs go back to 0 so the dialog starts empty.
                bolRun = C_Login.AfterLoginUser(True, False)          ''-----

                If bolRun = False Then
                    C_SharedData.ID_ACL = 0
                    C_SharedData.ID_User = 0
                End If
            End If

        End If

        ' ShowDialog blocks until bOK_Click or bAbrechen_Click closes the form; bolRun then holds
        ' the outcome.
        If bolRun = False Then
            Me.ShowDialog()       ''-----

        End If


        Return bolRun
    End Function
    '-----------------
    '------------only Run Sub from F_Splash
    '-----------------

    Private Function IsWindowsUserID(ByVal pID_User As Integer) As Boolean
        ' Looks up the short name with a bound parameter and compares it with the Windows name; a
        ' missing row gives False.
        If UserInWindows = "" Then Return False
        Dim dtUser As DataTable = C_Data.Table("SELECT KURZ FROM USERS WHERE ID = @ID", {C_Data.ParBindInt32("@ID", pID_User)})
        Return dtUser.Rows.Count <> 0 AndAlso dtUser.Rows(0).Item("KURZ").ToString = UserInWindows
    End Function

    ''' <summary>
    ''' Icons are set after InitializeComponent because the picture controls only exist after it
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        peUserName.SvgImage = C_ResIconsSVG.GetImageByName("bo_person")
        pePassword.SvgImage = C_ResIconsSVG.GetImageByName("bo_user")
        peVertreter.SvgImage = C_ResIconsSVG.GetImageByName("bo_department")
        peOrg.SvgImage = C_ResIconsSVG.GetImageByName("customercontactdirectory")
    End Sub

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        Dim dtUser As DataTable
        Dim intID_User_Hold As Integer
        Dim blPassword As Boolean

        ' Nothing happens unless RequiredCheckDX accepts the required fields in gcLogin.
        If C_Layout.RequiredCheckDX("", gcLogin) = True Then
            ' Rejects a user flagged UNZULASSIG = 1 with message FE-LI-03 before any password is
            ' checked.
            dtUser = C_Data.Table("SELECT ID FROM USERS WHERE UNZULASSIG = 1 AND ID = " & CLng(Val(uchUserName.ValueID)))
            If dtUser.Rows.Count = 1 Then
                C_MssgBox.Meldung("FE-LI-03", ucMssgBoxTyp.Information, "", "")
                uchUserName.Focus()
                dtUser = Nothing
                Exit Sub
            End If

            blPassword = False
            ' A locked password field means the user was already accepted as the Windows or
            ' returning user, so the stored-hash check is skipped.
            If txtPassword.ValueLock = False Then       'kein Hintertürchen
                dtUser = C_Data.Table("wfp_USERS_SEL",
                               {C_Data.ParBindID("ID_USERS", uchUserName.ValueID)})
                If dtUser.Rows.Count = 1 Then
                    ' When PasswordUni accepts the entry, the hash check is skipped and True is
                    ' passed on to AfterLoginUser as its second argument.
                    blPassword = C_Password.PasswordUni(txtPassword.Value)
                    If blPassword = False Then
                        ' A missing PASSWORD_VERSION becomes "0" and so version 0; CheckPassword
                        ' compares the entry with the stored hash for that version.
                        Dim result As PasswordResult = C_PasswordHasher.CheckPassword(uchUserName.Value, txtPassword.Value, dtUser.Rows(0).Item("PASSWORD").ToString, CInt("0" & dtUser.Rows(0).Item("PASSWORD_VERSION").ToString))

                        If result.IsValid = False Then
                            C_MssgBox.Meldung("FE-LI-01{" & txtPassword.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
                            txtPassword.Focus()
                            dtUser = Nothing

                            Exit Sub
                        End If
                        ' When the checker returns a new hash, the stored password and its version
                        ' are rewritten for this user.
                        If result.NewHash Is Nothing = False Then
                            C_Data.ExecuteSQL("UPDATE USERS SET PASSWORD =@NEW_PSW, PASSWORD_VERSION=@NEW_VERSION WHERE ID=" & CLng(Val(uchUserName.ValueID)),
                                            C_Data.ParBindNVarCh("NEW_PSW", result.NewHash.Length, result.NewHash),
                                            C_Data.ParBindInt32("NEW_VERSION", result.NewVersion)
                                            )
                        End If
                    End If
                    ' The password's validity date is checked for every user whose row is found,
                    ' even after PasswordUni accepted the entry.
                    If C_Password.CheckPasswordValidDate(uchUserName.ValueID) = False Then
                        dtUser = Nothing
                        Exit Sub       'kein OK
                    End If
                End If
                dtUser = Nothing
            End If

            ' Selecting a user other than the session's current one is refused with FE-LI-02 when
            ' C_Lock.IsUserInDB reports that user.
            If C_SharedData.ID_User.ToString <> uchUserName.ValueID.ToString AndAlso C_Lock.IsUserInDB(uchUserName.ValueID) = True Then
                C_MssgBox.Meldung("FE-LI-02{" & uchUserName.Value & "}{" & vbNewLine & "}", ucMssgBoxTyp.Information, "", "")
                uchUserName.Focus()
                dtUser = Nothing
                Exit Sub
            End If

            ' Logging in again as the same user skips AfterLoginUser, the cleanup and the news.
            If bolFirstLogin = True _
            OrElse C_SharedData.ID_User <> CDbl(uchUserName.ValueID) Then     'kein Relogin
                ' The previous ID is kept so that a failed AfterLoginUser restores the session's
                ' user.
                intID_User_Hold = C_SharedData.ID_User
                C_SharedData.ID_User = uchUserName.ValueID
                If C_Login.AfterLoginUser(bolFirstLogin, blPassword) = False Then
                    C_SharedData.ID_User = intID_User_Hold

                    uchUserName.Focus()
                    Exit Sub
                End If

                ' Runs the two cleanup routines of C_DBmaintenance and then shows the news, only
                ' after a successful login.
                Dim DBmaintenance As New C_DBmaintenance(Me)
                DBmaintenance.Logistik_FhpdataDelete()
                DBmaintenance.Versandmodul_EmailDelete()
                C_News.ShowNewsInfo(True)

            End If

            bolRun = True       ''-----

            C_SharedData.ID_User = uchUserName.ValueID
            ' "0" is prefixed so an empty ID becomes 0: "" gives "0" and 0, while "5" gives "05"
            ' and 5.
            C_SharedData.ID_USER_VERTRETER = CInt("0" & uchVertreter.ValueID)

            C_SharedData.ID_ACL = CInt("0" & ucOrg.ValueID)
            C_SharedData.User_Kurz = uchUserName.Value
            ' Records the login time and the chosen ACL, which uchUserName_ValueChanged later
            ' offers as the default organisation.
            C_Data.ExecuteSQL(" UPDATE USERS SET DATUM_LETZTEANMELDUNG = getdate() , ID_ACL_LETZTEANMELDUNG = " & C_SharedData.ID_ACL & " WHERE USERS.ID =" & CLng(Val(uchUserName.ValueID)))
            ' The upgrade check runs only on a first login; InstallVersion runs only when
            ' CheckNewVersion returns True.
            If bolFirstLogin = True Then
                Dim Upgrade As New C_Upgrade

                If Upgrade.CheckNewVersion(True) = True Then
                    Upgrade.InstallVersion()
                End If
            End If

            ' Settings are loaded with a check only when option CHECK_SETTINGS_ON_START equals 1.
            C_AppSettings.LoadSettings(C_Optionen.GetNumber("CHECK_SETTINGS_ON_START") = 1)
            Me.Close()
        End If
    End Sub

    Private Sub bAbrechen_Click(sender As Object, e As EventArgs) Handles bAbrechen.Click
        Me.Close()
    End Sub

    Private Sub uchUserName_ValueDataSource() Handles uchUserName.ValueDataSource
        Dim strSQL As String
        ' Lists only users not flagged UNZULASSIG, sorted by short name.
        strSQL = "SELECT ID,KURZ FROM USERS WHERE UNZULASSIG = 0 ORDER BY KURZ"
        C_Comm.uchSQL(uchUserName, strSQL)
    End Sub

    Private Sub uchUserName_ValueChanged() Handles uchUserName.ValueChanged
        ' A new user revalidates the substitute, whose list depends on this user, and then
        ' recomputes the organisation.
        uchVertreter.ValueCheck()
        SetOrg()

        Dim dtOhneVertreter As DataTable
        ' The filter on ACL.UNZULASSIG drops users whose last ACL is missing or blocked, so
        ' SetOrg's choice then stands.
        dtOhneVertreter = C_Data.Table("SELECT USERS.ID_ACL_LETZTEANMELDUNG, ACL.KURZ, ACL.ACL FROM  USERS LEFT JOIN ACL ON ACL.ID = USERS.ID_ACL_LETZTEANMELDUNG WHERE ACL.UNZULASSIG = 0 AND USERS.ID =" & CLng(Val(uchUserName.ValueID)))

        If dtOhneVertreter.Rows.Count > 0 AndAlso dtOhneVertreter.Rows(0).Item("ID_ACL_LETZTEANMELDUNG").ToString <> "" Then
            ucOrg.ValueID = dtOhneVertreter.Rows(0).Item("ID_ACL_LETZTEANMELDUNG").ToString
            ucOrg.Value = dtOhneVertreter.Rows(0).Item("ACL").ToString
            ucOrg.ValueLong = dtOhneVertreter.Rows(0).Item("KURZ").ToString
            ucOrg.ValueCheck()

        End If
        dtOhneVertreter = Nothing

        ' Choosing the Windows user locks the password field; choosing anyone else clears and
        ' unlocks it.
        If uchUserName.Value = UserInWindows Then
            txtPassword.ValueLock = True
            txtPassword.Value = "11111"
        Else
            txtPassword.ValueLock = False
            txtPassword.Value = ""
        End If

        ' The password button is enabled only once a user ID is selected.
        bPassword.Enabled = (uchUserName.ValueID <> "")

    End Sub

    Private Sub SetOrg()
        Dim dtOrg As DataTable
        ' Uses the substitute's short name when one is chosen, else the user's, with single quotes
        ' doubled for the SQL literal.
        dtOrg = C_Data.Table("SELECT ID, ACL, KURZ FROM ACL WHERE ACL.UNZULASSIG = 0 AND ACL.ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE   TSP_USERS_ACL.ID_USERS IN (SELECT ID FROM USERS WHERE KURZ = '" & Replace(CStr(IIf(uchVertreter.Value = "", uchUserName.Value, uchVertreter.Value)), "'", "''") & "')" & ")" & " ORDER BY ACL")
        ' Sets the organisation only when exactly one ACL is allowed; with several or none the
        ' value is kept, but ValueCheck still revalidates it.
        If dtOrg.Rows.Count = 1 Then
            ucOrg.ValueID = dtOrg.Rows(0).Item("ID")
            ucOrg.Value = dtOrg.Rows(0).Item("ACL").ToString
            ucOrg.ValueLong = dtOrg.Rows(0).Item("KURZ").ToString
        End If
        dtOrg = Nothing
        ucOrg.ValueCheck()
    End Sub

    Private Sub ucOrg_ValueDataSource() Handles ucOrg.ValueDataSource
        Dim strSQL As String
        ' Offers the same ACL set as SetOrg, with columns renamed for the picker's display.
        strSQL = "SELECT ID, ACL AS NUMMER, KURZ AS SHORT, LANG AS LONG_ FROM ACL WHERE ACL.UNZULASSIG = 0 AND ACL.ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE TSP_USERS_ACL.ID_USERS IN (SELECT ID FROM USERS WHERE KURZ = '" & Replace(CStr(IIf(uchVertreter.Value = "", uchUserName.Value, uchVertreter.Value)), "'", "''") & "')" & ") ORDER BY ACL"
        C_Comm.uchSQL(ucOrg, strSQL)
    End Sub

    Private Sub F_Login_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' On a first call the Windows name is put in the user picker and validated; any name then
        ' present locks the password field.
        If C_SharedData.ID_User = 0 Then

            uchUserName.Value = UserInWindows
            uchUserName.ValueCheck()
        End If
        If uchUserName.Value <> "" Then
            txtPassword.Value = "11111"
            txtPassword.ValueLock = True
        End If

        uchUserName.Focus()
    End Sub

    Private Sub uchVertreter_ValueDataSource() Handles uchVertreter.ValueDataSource
        Dim strSQL As String
        ' Offers users whose substitute reference points at the selected user, still unflagged,
        ' and whose VERTRETER_VON–VERTRETER_BIS range holds the date from TransDate_toSQL, an
        ' empty bound counting as open.
        strSQL = "SELECT ID,KURZ FROM USERS WHERE ID_USERS_VERTRETER IN (SELECT ID FROM USERS WHERE KURZ = '" _
                 & Replace(uchUserName.Value, "'", "''") _
                 & "') AND (VERTRETER_VON IS NULL OR VERTRETER_VON <=" & c_format.TransDate_toSQL("") & ") AND (VERTRETER_BIS IS NULL OR VERTRETER_BIS >=" & c_format.TransDate_toSQL("") & ") AND UNZULASSIG = 0 ORDER BY KURZ"
        C_Comm.uchSQL(uchVertreter, strSQL)
    End Sub

    ''' <summary>
    ''' The organisation follows the substitute, because SetOrg uses the substitute's name when one
    ''' is set.
    ''' </summary>
    Private Sub uchVertreter_ValueChanged() Handles uchVertreter.ValueChanged
        SetOrg()
    End Sub

    Private Sub bPassword_Click(sender As Object, e As EventArgs) Handles bPassword.Click
        ' After the password dialog closes, it is disposed and the field is cleared for a fresh
        ' entry.
        F_LoginPassword.Run(CInt(uchUserName.ValueID))
        F_LoginPassword.Dispose()
        txtPassword.Value = ""
        txtPassword.Focus()
    End Sub
    Private Sub uchVertreter_Load(sender As Object, e As EventArgs) Handles uchVertreter.Load


    End Sub


    Private Sub sbTest_Click(sender As Object, e As EventArgs) Handles sbTest.Click
        ' Sets fixed session IDs; the button is hidden in Run.
        C_SharedData.ID_User = 36
        C_SharedData.ID_ACL = 6
    End Sub

    Private Sub F_Login_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If ActiveControl Is Nothing = False Then
            If ActiveControl.Name = txtPassword.Name Then
                ' Acts only in the password field and only when the selected user is the Windows
                ' user.
                If uchUserName.ValueID <> "" AndAlso UserInWindows <> "" AndAlso uchUserName.Value = UserInWindows Then
                    ' CInt(True) is -1, so the mask keeps Keys.D (68) only when Ctrl, Shift and
                    ' Alt are all held; if any is up it becomes 0 and cannot match.
                    If e.KeyCode = (Keys.D And CInt(e.Control) And CInt(e.Shift) And CInt(e.Alt)) Then
                        ' After the user confirms message SI-LI-01, the stored password for the
                        ' selected user is set to NULL.
                        If C_MssgBox.ucMssgBox(C_Loc.MeldungText("SI-LI-01{" & uchUserName.Value & "}"), ucMssgBoxTyp.YesNo, "", "") = vbYes Then
                            C_Data.ExecuteSQL("UPDATE USERS SET PASSWORD = NULL WHERE ID = " & CLng(Val(uchUserName.ValueID)))
                        End If

                    End If
                End If

            End If
        End If

    End Sub

    Private Sub sbTest2_Click(sender As Object, e As EventArgs) Handles sbTest2.Click

    End Sub
End Class
