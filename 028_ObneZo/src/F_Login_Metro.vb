' Shows the login dialog and, after checks, writes the chosen user, optional deputy (Vertreter)
' and organisation into the shared globals ID_User, ID_USER_VERTRETER, ID_ACL and User_Kurz. Run
' fills the lookups and captions and can log in without the dialog when a "user, acl" command-line
' argument matches the Windows user; otherwise it shows the form modally and returns the flag
' bolRun. Choosing a user or deputy reloads the deputy and organisation lists through the edit
' handlers. bOK_Click checks the password, calls C_Login.AfterLoginUser and, on a first login
' only, runs maintenance, skin and upgrade steps before closing.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LanreTo
Imports CalneRio
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports CyvaTra
Imports CyvaTra.C_XML
Imports CalneRio.My
Imports DevExpress.LookAndFeel

Public Class F_Login_Metro

    ''' <summary>
    ''' Result of Run: set True only by a successful auto-login or by bOK_Click, so closing by
    ''' Cancel or the window leaves it False.
    ''' </summary>
    Dim bolRun As Boolean
    Dim isFirstLogin As Boolean
    Dim UserInWindows As String = ""

    ''' <summary>
    ''' ANSI Win32 GetUserNameA: lpBuffer receives the name and nSize carries the buffer size in and
    ''' the written length out.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("advapi32.dll", EntryPoint:="GetUserNameA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function GetUserName(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef lpBuffer As String, ByRef nSize As Integer) As Integer
    End Function

    Public Function Run(pFirstLogin As Boolean) As Boolean

        isFirstLogin = pFirstLogin
        Dim dt As DataTable
        ' Holds only users not flagged UNZULASSIG; it is reused below to confirm a command-line
        ' user ID belongs to this list.
        dt = C_Data.Table("SELECT ID,KURZ FROM USERS WHERE UNZULASSIG = 0 ORDER BY KURZ")

        C_Fill.LookUpEdit(lueUserName, dt)
        lueUserName.EditValue = Nothing

        UserInWindows = C_Login.LogInWindowsUser()

        ' With nobody logged in yet, the UI language comes from the configuration key; on a repeat
        ' login the current user is preselected instead.
        If ID_User = 0 Then
            C_Loc.SetLanguage(IniXmlConfigKey("wfpLanguage", IniFilePath))
        Else
            lueUserName.EditValue = ID_User
        End If

        Dim cs As Collection
        ' Loads the listed string IDs in one call; the returned collection is keyed by each ID as
        ' text, as in cs("156").
        cs = C_Loc.LoadColString(0, "6, 152, 153, 154, 155, 156, 157, 193")
        Me.Text = cs("156")
        lcUserName.Text = cs("152")
        lcPassword.Text = cs("153")
        lcVertreter.Text = cs("154")
        lcOrg.Text = cs("6")
        bPassword.Text = cs("155")
        bOK.Text = cs("156")
        bAbrechen.Text = cs("157")
        lcLizenzFur.Text = C_Loc.MeldungText("In-GL-41")
        lcWFP.Text = cs("193")


        ' The message key carries its argument in braces, here the current year.
        lcCopyright.Text = C_Loc.MeldungText("In-GL-03{" & Now.Year & "}")

        ' A user who is already logged in gets filler text in a disabled password box; bOK_Click
        ' checks the password only while the box is enabled.
        If ID_User <> 0 Then
            txtPassword.Text = "11111"
            txtPassword.Enabled = False
        Else
            txtPassword.Enabled = True
        End If

        lueVertreter.Text = ""


        If ID_USER_VERTRETER <> 0 Then lueVertreter.EditValue = ID_USER_VERTRETER.ToString


        Dim licence As New C_Licence, NL1 As String = "", NL2 As String = "", NL3 As String = "", NL4 As String = ""
        Call licence.Lizenz("", NL1, NL2, NL3, NL4)

        ' Joins the licence lines with ", " and puts a space before NL4 only when NL3 and NL4 are
        ' both set; e.g. NL1="A", NL2="B", NL3="", NL4="D" gives "A, B, D".
        lcLizenzFur.Text = lcLizenzFur.Text & " " & NL1 & IIf(NL1 <> "", ", ", "") & NL2 & IIf(NL2 <> "", ", ", "") & NL3 & IIf(NL3 = "" Or NL4 = "", "", " ") & NL4

        bolRun = False

        lcCopyright.Appearance.BackColor = Color.Transparent
        ' With the configuration key ABIES set to "1", the alternate logo and picture replace the
        ' default ones.
        If IniXmlConfigKey("ABIES", "0", IniFilePath) = "1" Then
            peLogo.Visible = False
            pePicture.Visible = False
            peLogoAbies.Visible = True
            pePictureAbies.Visible = True


        End If

        Dim args As String() = Environment.GetCommandLineArgs()

        ' Auto-login applies only on first login with exactly one argument after the program path,
        ' containing ", ".
        If isFirstLogin AndAlso args.Length = 2 AndAlso args(1).Contains(", ") Then
            Dim arg As String = args(1).ToString()

            ' For "12, 7", IndexOf gives 2, so the user is "12" and the ACL is " 7", which CInt
            ' reads as 7 despite the leading space.
            ID_User = CInt(arg.Substring(0, arg.IndexOf(", ")))
            ID_ACL = CInt(arg.Substring(arg.IndexOf(", ") + 1))

            Dim rowsArg As DataRow() = dt.Select("ID = " & ID_User)
            ' The ID must match exactly one permitted user whose KURZ equals the Windows user
            ' name, ignoring case.
            If rowsArg.Length = 1 AndAlso UserInWindows <> "" AndAlso UCase(rowsArg(0)("KURZ").ToString) = UCase(UserInWindows) Then
                bolRun = C_Login.AfterLoginUser(True, False)
            End If
            ' A rejected auto-login clears both IDs so the dialog opens with no preselection.
            If bolRun = False Then
                ID_User = 0
                ID_ACL = 0
            End If


        End If

        ' ShowDialog blocks until the form closes; bolRun is then whatever bOK_Click left.
        If bolRun = False Then Me.ShowDialog()

        Run = bolRun

    End Function

    Sub New()
        InitializeComponent()

    End Sub

    Private Sub bOK_Click(sender As System.Object, e As System.EventArgs) Handles bOK.Click
        Dim dt As DataTable
        Dim bo As Boolean

        If IsNothing(lueUserName.EditValue) Then
            C_MssgBox.Meldung("FE-GL-49{" & lcUserName.Text & "}", 16)
            lueUserName.Focus()
            Exit Sub
        End If

        ' Rechecks the database, since the user may have been flagged UNZULASSIG after the list
        ' was loaded.
        If C_Data.Table("Select ID FROM USERS WHERE UNZULASSIG = 1 And ID = " & CInt(lueUserName.EditValue)).Rows.Count = 1 Then
            C_MssgBox.Meldung("FE-LI-03", 16)
            lueUserName.Focus()
            Exit Sub
        End If

        If txtPassword.Enabled And txtPassword.Text = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & lcPassword.Text & "}", 16)
            txtPassword.Focus()
            Exit Sub
        End If

        If IsNothing(lueOrg.EditValue) Then
            C_MssgBox.Meldung("FE-GL-49{" & lcOrg.Text & "}", 16)
            lueOrg.Focus()
            Exit Sub
        End If

        ' The C_Lock check runs only when switching to a different user, not when confirming the
        ' current one.
        If ID_User.ToString <> lueUserName.EditValue.ToString Then
            If C_Lock.IsUserInDB(CInt(lueUserName.EditValue)) Then
                C_MssgBox.Meldung("FE-LI-02{" & lueUserName.Text & "}{" & vbCrLf & "}", 16)
                lueUserName.Focus()
                Exit Sub
            End If
        End If

        bo = False
        With New C_Data
            dt = .Table("wfp_USERS_SEL", .ParBindID("ID_USERS", lueUserName.EditValue))
        End With

        ' Skipped entirely while the box is disabled, so bo stays False for Windows-matched or
        ' already logged-in users.
        If txtPassword.Enabled AndAlso dt.Rows.Count = 1 Then
            ' When PasswordUni accepts the text, the stored hash is not checked and bo is passed
            ' on to AfterLoginUser.
            bo = C_Password.PasswordUni(txtPassword.Text)
            If Not bo Then
                Dim pwdResult As PasswordResult = C_PasswordHasher.CheckPassword(
                    lueUserName.Text,
                    txtPassword.Text,
                    dt.Rows(0)("PASSWORD").ToString(),
                    CInt("0" & dt.Rows(0)("PASSWORD_VERSION").ToString())
                    )
                If Not pwdResult.IsValid Then
                    C_MssgBox.Meldung("FE-LI-01{" & lcPassword.Text & "}", 16)
                    txtPassword.Focus()
                    Exit Sub
                End If
                ' A non-null NewHash from the hasher is written back with its version, so later
                ' logins see the new format.
                If pwdResult.NewHash IsNot Nothing Then
                    ' "ID=0" followed by the number yields e.g. "ID=05", which SQL reads as 5.
                    C_Data.ExecuteSQL("UPDATE USERS SET PASSWORD =@NEW_PSW, PASSWORD_VERSION=@NEW_VERSION WHERE ID=0" & CInt(lueUserName.EditValue),
                        C_Data.ParBindNVarCh("NEW_PSW", pwdResult.NewHash.Length, pwdResult.NewHash),
                        C_Data.ParBindInt32("NEW_VERSION", pwdResult.NewVersion)
                        )
                End If
            End If
        End If
        dt = Nothing


        ' ******************    first Login or change Login    ******************
        If isFirstLogin OrElse lueUserName.EditValue <> ID_User Then
            Dim u_id As Integer
            u_id = ID_User
            ID_User = lueUserName.EditValue

            If Not C_Login.AfterLoginUser(isFirstLogin, bo) Then
                ID_User = u_id
                lueUserName.Focus()
                Exit Sub
            End If
        End If

        bolRun = True

        ID_User = lueUserName.EditValue
        ' Without a deputy selected, the deputy ID is stored as 0.
        ID_USER_VERTRETER = IIf(IsNothing(lueVertreter.EditValue), 0, lueVertreter.EditValue)
        ID_ACL = lueOrg.EditValue
        User_Kurz = lueUserName.Text
        ' Remembers the organisation so lueUserName_EditValueChanged can preselect it next time.
        C_Data.ExecuteSQL(" UPDATE USERS SET ID_ACL_LETZTEANMELDUNG = " & ID_ACL & " WHERE USERS.ID =0" & CInt(lueUserName.EditValue))

        Call C_AppSettings.LoadSettings(C_Optionen.GetNumber("CHECK_SETTINGS_ON_START") = 1)

        ' Maintenance deletions, skin and version upgrade run only on the first login of a
        ' session, not on a change of user.
        If isFirstLogin Then

            'HAUPTPROGRAMM ********************************************************
            Dim myMaintain As New C_DBmaintenance(Me) ' diese Form

            ' ************** START #### ALLER AUFGABEN ***************

            myMaintain.Logistik_FhpdataDelete()
            myMaintain.Versandmodul_EmailDelete()

            'LOOK and FEEL
            Dim UserSkin As String = ""
            UserSkin = C_SharedData.UserSkin


            Call UserLookAndFeel.Default.SetSkinStyle(UserSkin, UserSkinPalette)



            Dim MyNewVersion As New C_Upgrade
            If MyNewVersion.CheckNewVersion(True) Then
                MyNewVersion.InstallVersion()
            End If

        End If 'isfirstLogin

        Me.Close()

    End Sub

    Private Sub bAbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAbrechen.Click
        Me.Close()
    End Sub

    Private Sub F_Login_Metro_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' With no user logged in, the Windows user name goes into the user lookup's text.
        If ID_User = 0 Then
            lueUserName.Text = UserInWindows

        End If
        ' Focus moves through the preset fields and ends on the user name in every case.
        lueUserName.Focus()
        If ID_ACL <> 0 Then
            lueOrg.EditValue = ID_ACL
            lueOrg.Focus()

        End If
        If ID_USER_VERTRETER <> 0 Then
            lueVertreter.EditValue = ID_USER_VERTRETER
            lueVertreter.Focus()

        End If
        lueUserName.Focus()

    End Sub

    Private Sub bPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPassword.Click
        ' A missing selection is passed as "0".
        Call F_LoginPassword.Run("0" & lueUserName.EditValue)
        F_LoginPassword.Dispose()
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

    Private Sub lueUserName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lueUserName.KeyDown
        ' Delete or Backspace clears the whole selection instead of editing its text.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            sender.EditValue = Nothing
        End If
    End Sub

    Private Sub lueUserName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lueUserName.Validated

        ' Lists users who name the chosen user in ID_USERS_VERTRETER, whose
        ' VERTRETER_VON/VERTRETER_BIS window is open or contains today, and who are not flagged
        ' UNZULASSIG.
        Dim dt As DataTable = C_Data.Table("Select ID, KURZ FROM USERS WHERE ID_USERS_VERTRETER = 0" & CInt(lueUserName.EditValue) & _
                    " AND (VERTRETER_VON Is NULL Or VERTRETER_VON <=" & c_format.TransDate_toSQL(Today) & ")" & _
                    " AND (VERTRETER_BIS Is NULL Or VERTRETER_BIS >=" & c_format.TransDate_toSQL(Today) & ")" & _
                    " AND UNZULASSIG = 0 ORDER BY KURZ")

        C_Fill.LookUpEdit(lueVertreter, dt)

        SetlueOrg()


        bPassword.Enabled = Not IsNothing(lueUserName.EditValue)

    End Sub

    ''' <summary>
    ''' Loads the organisations assigned in TSP_USERS_ACL to the deputy if one is chosen, else to
    ''' the user, else to ID 0; a single match is selected automatically.
    ''' </summary>
    Private Sub SetlueOrg()

        Dim dtA As DataTable = C_Data.Table("SELECT ID, ACL+'  '+KURZ AS [NR.-Kurz], LANG AS Lang FROM ACL " & _
                "WHERE ACL.UNZULASSIG = 0 AND ACL.ID IN " & _
                "(SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL " & _
                "WHERE TSP_USERS_ACL.ID_USERS=" & CInt(IIf(IsNothing(lueVertreter.EditValue), IIf(IsNothing(lueUserName.EditValue), 0, lueUserName.EditValue), lueVertreter.EditValue)) & _
                " ) ORDER BY ACL")

        C_Fill.LookUpEdit(lueOrg, dtA)

        If dtA.Rows.Count = 1 Then
            lueOrg.EditValue = dtA.Rows(0)("ID")
        End If

    End Sub


    Private Sub lueVertreter_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lueVertreter.EditValueChanged

    End Sub

    Private Sub lueVertreter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lueVertreter.KeyDown

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            sender.EditValue = Nothing
        End If

    End Sub

    Private Sub lueVertreter_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lueVertreter.Validated
        SetlueOrg()

    End Sub

    Private Sub lueOrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lueOrg.KeyDown

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then
            sender.EditValue = Nothing
        End If
    End Sub
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Reads a tab-separated text file, eight fields per line, into a table, then inserts each row
    ''' into table S; a line with fewer than eight fields throws.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(sender As System.Object, e As System.EventArgs)

        Dim myTable As New DataTable("mytable")
        myTable.Columns.Add("ID", Type.GetType("System.Int32"))
        myTable.Columns.Add("STRING_FIX_BA", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_BG", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_HR", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_RS", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_MK", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_SI", Type.GetType("System.String"))
        myTable.Columns.Add("STRING_FIX_FR", Type.GetType("System.String"))

        Dim strFilename As String = "C:\0\Materialy\ObneZo\ExportMeldung\String\StringI_uni.txt"
        Dim sr As StreamReader = New StreamReader(strFilename)

        Do
            Dim line As String = sr.ReadLine()
            If line Is Nothing Then
                Exit Do
            End If


            Dim strArr() As String
            Dim s As String
            Dim myRow As DataRow
            s = line
            strArr = Split(s, vbTab) ' Trennzeichen

            myRow = myTable.NewRow
            myRow(0) = strArr(0)
            myRow(1) = strArr(1)
            myRow(2) = strArr(2)
            myRow(3) = strArr(3)
            myRow(4) = strArr(4)
            myRow(5) = strArr(5)
            myRow(6) = strArr(6)
            myRow(7) = strArr(7)
            myTable.Rows.Add(myRow)
        Loop

        sr.Close()


        For i As Integer = 0 To myTable.Rows.Count - 1

            ' Columns are taken by name, so the insert order may differ from the file order;
            ' doubling each single quote keeps it inside the N'...' literals.
            C_Data.ExecuteSQL(" insert into S (ID,STRING_FIX_BG,STRING_FIX_SI,STRING_FIX_HR" + _
                              ",STRING_FIX_RS,STRING_FIX_MK,STRING_FIX_BA,STRING_FIX_FR) values (" + _
                              myTable.Rows(i)("ID").ToString + ",N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_BG").ToString, "'", "''") + "',N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_SI").ToString, "'", "''") + "',N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_HR").ToString, "'", "''") + "',N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_RS").ToString, "'", "''") + "',N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_MK").ToString, "'", "''") + "',N'" + _
                              Replace(myTable.Rows(i)("STRING_FIX_BA").ToString, "'", "''") + "',N'" + _
                            Replace(myTable.Rows(i)("STRING_FIX_FR").ToString, "'", "''") + "')")
        Next


    End Sub
    Private Sub lueUserName_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles lueUserName.EditValueChanged

        ' Any change of user clears the password and reloads the organisation list before the
        ' last-used organisation is applied.
        txtPassword.Text = ""

        txtPassword.Enabled = True
        SetlueOrg()

        ' The WHERE condition on ACL.UNZULASSIG also drops users whose stored organisation has no
        ' ACL row, despite the LEFT JOIN.
        Dim dt As DataTable = C_Data.Table("SELECT USERS.ID_ACL_LETZTEANMELDUNG, ACL.ACL FROM  USERS  LEFT JOIN ACL ON ACL.ID = USERS.ID_ACL_LETZTEANMELDUNG  WHERE ACL.UNZULASSIG = 0 AND USERS.ID =0" & CInt(lueUserName.EditValue))

        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("ID_ACL_LETZTEANMELDUNG").ToString <> "" Then
            lueOrg.EditValue = dt.Rows(0)("ID_ACL_LETZTEANMELDUNG")

            lueOrg.RefreshEditValue()

            ' If the stored organisation is not among the loaded entries, the lookup shows no text
            ' and the value is cleared.
            If lueOrg.Text = "" Then lueOrg.EditValue = Nothing
        End If

        dt = Nothing


        ' When the selected name equals the Windows user, ignoring case, the password box is
        ' filled and disabled so bOK_Click skips the check.
        If UCase(UserInWindows) = UCase(lueUserName.Text) Then
            txtPassword.Text = "11111"
            txtPassword.Enabled = False
        Else
            txtPassword.Text = ""
            txtPassword.Enabled = True
        End If

    End Sub
    Private Sub sbdemo_Click(sender As System.Object, e As System.EventArgs) Handles sbdemo.Click
        ' Only sets fixed IDs and German while nobody is logged in; it neither validates nor
        ' closes the form.
        If ID_User = 0 Then
            ID_ACL = 6 'Tirol
            ID_User = 36
            C_Loc.Language = "DE"
            C_Loc.SetLanguage("DE")
        End If
    End Sub
    Private Sub F_Login_KeyDown(sender As System.Object, e As KeyEventArgs) Handles Me.KeyDown
        If ActiveControl IsNot Nothing Then
            ' Keystrokes in a DevExpress text editor arrive from its inner TextBoxMaskBox, whose
            ' OwnerEdit identifies the editor, here the password box.
            If ActiveControl.GetType().Name = "TextBoxMaskBox" Then
                If CType(ActiveControl, DevExpress.XtraEditors.TextBoxMaskBox).OwnerEdit.Name = txtPassword.Name Then
                    '#password
                    If Not IsNothing(lueUserName.EditValue) AndAlso "0" & lueUserName.EditValue.ToString <> 0 AndAlso UserInWindows <> "" AndAlso UCase(UserInWindows) = UCase(lueUserName.Text) Then
                        ' Ctrl+Shift+Alt+D, after a Yes answer, sets the selected user's PASSWORD
                        ' to NULL, only while that user matches the Windows user.
                        If e.KeyCode = Keys.D And e.Control = True And e.Shift = True And e.Alt = True Then
                            '#login #Daten #reseten
                            If C_MssgBox.ucMssgBox(C_Loc.MeldungText("SI-LI-01{" & lueUserName.Text & "}"), 4) = MsgBoxResult.Yes Then
                                C_Data.ExecuteSQL("UPDATE USERS SET PASSWORD = NULL WHERE ID = " & CInt(lueUserName.EditValue))
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
