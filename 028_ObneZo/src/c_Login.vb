' Handles the automatic sign-in of the current Windows account and the setup that follows any
' login. StartWithoutLogin finds the account's user and role, then calls AfterLoginUser with
' C_SharedData.ID_User already set, because that method reads it. AfterLoginUser reconnects,
' checks and takes a BASIS license on first login, sets the language and clears old user locks. A
' separate routine warns when an Express database nears its size limit.
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo

Public Class C_Login

    Public Declare Function GetUserName Lib "advapi32.DLL" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Int32

    ''' <summary>
    ''' Returns True only when every check passes. If any check fails, ID_User stays 0 or is reset
    ''' to 0, so the caller can fall back to a normal login.
    ''' </summary>
    Public Shared Function StartWithoutLogin() As Boolean
        Dim functionReturnValue As Boolean = False
        If C_SharedData.ID_User = 0 Then
            Dim iduser As Integer = 0
            Dim idacl As Integer = 0
            Dim UserName As String = LogInWindowsUser()
            Dim Rows As DataTable

            ' Exactly one active USERS row must match the Windows name. Doubling quotes keeps a
            ' name such as O'Neil inside the SQL literal.
            Rows = C_Data.Table("SELECT ID FROM USERS WHERE UNZULASSIG = 0 AND KURZ = '" & UserName.Replace("'", "''") & "'")
            If (Rows.Rows.Count = 1) Then
                iduser = CInt(Rows.Rows(0)("ID"))
                Rows = Nothing

                'Userrollen prüfen, Userstatus prüfen
                Rows = C_Data.Table("SELECT TSP_USERS_ACL.ID_ACL FROM TSP_USERS_ACL INNER JOIN ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND ACL.UNZULASSIG = 0 WHERE TSP_USERS_ACL.ID_USERS = " & iduser)
                If (Rows.Rows.Count = 1) Then
                    idacl = CInt(Rows.Rows(0)("ID_ACL"))
                    Rows = Nothing

                    'Abfrage kann nur 1 Datensatz liefern, da pro User in TSP_Users_ACL max. 1 id_acl stehen kann
                    Rows = C_Data.Table("Select ID FROM USERS WHERE ID_USERS_VERTRETER = 0" & iduser & " AND (VERTRETER_VON Is NULL Or VERTRETER_VON <=" & c_format.TransDate_toSQL("") & ") AND (VERTRETER_BIS Is NULL Or VERTRETER_BIS >=" & c_format.TransDate_toSQL("") & ") AND UNZULASSIG = 0")
                    If (Rows.Rows.Count <= 0) AndAlso Not C_Lock.IsUserInDB(iduser) Then

                        ' ID_User is set before AfterLoginUser runs because that method queries
                        ' and deletes by it.
                        C_SharedData.ID_User = iduser
                        If Not AfterLoginUser(True, False) Then
                            C_SharedData.ID_User = 0
                        Else
                            functionReturnValue = True
                            C_SharedData.ID_USER_VERTRETER = 0
                            C_SharedData.ID_ACL = idacl
                            C_SharedData.User_Kurz = UserName

                            C_AppSettings.LoadSettings(C_Optionen.GetNumber("CHECK_SETTINGS_ON_START") = 1)

                        End If
                    End If
                End If
            End If
        End If
        Return functionReturnValue
    End Function

    Public Shared Function LogInWindowsUser() As String
        ' The ANSI call writes a null-terminated name into this 50-character buffer. For the name
        ' "bob", the text before the first Chr(0) gives "bob".
        Dim strUser As String = New String(" "c, 50)
        Dim lSize As Integer = 50
        Try
            Call GetUserName(strUser, lSize)
        Catch ex As DllNotFoundException ' no advapi32 (Mono outside Windows): the session's user
            Return Environment.UserName
        End Try
        Dim UserName As String = strUser.Substring(0, strUser.IndexOf(Chr(0)))
        Return UserName
    End Function

    ''' <summary>
    ''' Returns False when no connection is opened, no BASIS license exists or can be entered, or no
    ''' license slot can be locked.
    ''' </summary>
    Public Shared Function AfterLoginUser(bolFirstLogin As Boolean, bolSpecialUser As Boolean) As Boolean
        Dim bolReturnOK As Boolean = True
        ' The existing connection is closed so the next one opens with the service-account or app
        ' credentials.
        C_Data.CloseConnection()

        C_SharedData.isAdminLogin = bolSpecialUser

        'conn. string
        bolReturnOK = Not IsNothing(C_Data.Instance(C_ConnStr.ConnStrObneZo(If(bolSpecialUser, "SERVICEACCOUNT", "APP"))))

        'Lizenzmodul Geoselektion festlegen
        If bolFirstLogin AndAlso C_SharedData.DemoClient = "" Then
            ' With no BASIS license, the license dialog is shown, and the check is repeated after
            ' the user closes it.
            If Not HasBasisLicense() Then
                F_Einstellungen.Lizenz()
                F_Einstellungen.Dispose()
                bolReturnOK = HasBasisLicense()
            End If

            'Lizenzen verteilen
            If bolReturnOK Then
                C_SharedData.LizenzFill()

                If Not bolSpecialUser Then
                    ' Special users skip the license lock, so they do not use up a BASIS license.
                    bolReturnOK = C_Lock.LockOn_Lizenz("BASIS") 'eigene Lizenz

                    'nicht genügend Lizenzen
                    If Not bolReturnOK Then
                        C_Data.CloseConnection()
                        ' When no license is free, the connection is reopened with the default
                        ' connection string.
                        C_Data.Instance(C_ConnStr.ConnStr_Load(False))
                    End If
                End If
            End If
        End If

        'Sprache holen und Daten laden
        If bolReturnOK Then

            'Sprache
            Dim Rows As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindID("ID_USERS", CStr(C_SharedData.ID_User))})
            ' Row 0 must exist for the current ID_User. With no row, this line throws instead of
            ' returning False.
            C_Loc.SetLanguage(Rows.Rows(0)("LANGUAGE").ToString, Rows.Rows(0)("LANGUAGE_CULTURE").ToString)
            Rows = Nothing

            'evtl. noch gesetzte USER-Locks löschen
            C_Data.ExecuteSQL("DELETE FROM LOCK_USERS WHERE ID_USERS = " & C_SharedData.ID_User)

            'EVENT_HISTORY protokollieren
            If bolFirstLogin Then C_AppLogger.LogInformationAsync()
        End If
        Return bolReturnOK
    End Function

    Private Shared Function HasBasisLicense() As Boolean
        ' True when at least one BASIS row has a key and a count above zero.
        Return C_Data.Table("SELECT ANZAHL FROM LIZENZ_MODULE WHERE MODULE = 'BASIS' AND MODULE_KEY IS NOT NULL AND ANZAHL>0").Rows.Count <> 0
    End Function

    Public Shared Sub StartOnlyOneTimeAfterLoginFirstUser()

        'check DB Edition (Express)
        Dim Rows As DataTable = C_Data.Table("SELECT SERVERPROPERTY('Edition')")
        ' InStr returns 0 when "Express" is absent, so only Express editions are checked.
        If InStr(Rows.Rows(0)(0).ToString, "Express") = 0 Then Exit Sub

        'check DB Version
        Rows = C_Data.Table("SELECT SERVERPROPERTY('ProductMajorVersion')")
        Dim maxGb As Decimal
        If CInt(Rows.Rows(0)(0).ToString) >= 17 Then
            'SQL Server 2025
            maxGb = 49
        Else
            maxGb = 9.5D
        End If

        'check size of db
        Rows = C_Data.Table("select ISNULL(sum(size * 8/1024000.0),0) as GB from sys.database_files")
        Dim actSize As Decimal = CDec(Rows.Rows(0)(0))
        If actSize >= maxGb Then
            'message
            C_MssgBox.textYes = "Email"
            C_MssgBox.textNo = "OK"
            ' Choosing Yes opens an email draft whose body is the same warning text.
            If C_MssgBox.Meldung("IN-GL-51", ucMssgBoxTyp.Warning_YesNo, "", "") = vbYes Then
                'send email
                Dim ci As New CalneRio.c_eMail
                Dim mailData As New C_MailData("") With {.MailBody = C_Loc.MeldungText("IN-GL-51")}
                ci.ShowEmail(mailData)
            End If
        End If

    End Sub

End Class
