' Finds and installs a newer release of the program. The release is a zip whose name holds four
' underscore-separated version numbers, taken from a configured folder or from an FTP server. The
' constructor reads the options and picks the source. CheckNewVersion runs a download method in
' check-only mode to find the newest package above the running assembly version, then asks the
' user to confirm. InstallVersion runs the same method in full mode to copy or download that zip
' into the Windows temp path, unpacks it, and starts the setup.exe inside, waiting until it exits.
Imports System.IO
Imports LanviVo
Imports System.IO.Compression
Imports CyvaTra
Imports DorlaVex
Imports CalbeTra
Imports MidetorLocCore
Imports ValvaLia

Public Class C_Upgrade
    ''' <summary>
    ''' Folder searched when FTP is not used; an empty value makes CheckNewVersion return False
    ''' without searching.
    ''' </summary>
    Private Property upgradePath As String = ""
    ''' <summary>
    ''' Set once in the constructor; decides which download method both public functions use.
    ''' </summary>
    Private Property upgradeFromFTP As Boolean
    ''' <summary>
    ''' True only when the option UPGRADE_VERSION equals 1; otherwise CheckNewVersion returns False
    ''' at once.
    ''' </summary>
    Private Property autoUpgradVersion As Boolean
    Private Property adminUserID As Integer
    Private Property appVersionNumber As Version

    Public Sub New()
        autoUpgradVersion = C_Optionen.GetNumber("UPGRADE_VERSION") = 1
        upgradePath = C_Optionen.GetText("UPGRADE_PATH")
        adminUserID = C_Optionen.GetNumber("UPGRADE_USERS_ID")

        ' Only packages with a version strictly greater than this are offered, so the installed
        ' version is never offered again.
        appVersionNumber = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version

        ' Only checks whether an active, user-independent FTP entry exists; getFTP reads the
        ' connection details later.
        Dim ta As DataTable = C_Data.Table("SELECT ID FROM EINST_FTP WHERE ID_USERS IS NULL AND UNZULASSIG = 0 AND PROPERTY_NAME ='UPGRADE_VERSION'")
        upgradeFromFTP = ta.Rows.Count > 0
        ta = Nothing
    End Sub

    Public ReadOnly Property IsAdmin As Boolean
        Get
            ' A user ID of 0 or less never counts as admin, so a configured admin ID of 0 matches
            ' nobody.
            Return C_SharedData.ID_User > 0 AndAlso C_SharedData.ID_User = adminUserID
        End Get
    End Property

    ''' <summary>
    ''' Prüft ob ein neue ObneZo-Version auf der Order UPGRADE_VERSION liegt.
    ''' </summary>
    ''' <param name="pCheckForAdmin">Soll der Admin benachrichtigt werden ?</param>
    ''' <returns>True - Version ist vorhanden, ansonsten False</returns>
    Public Function CheckNewVersion(pCheckForAdmin As Boolean) As Boolean
        If autoUpgradVersion = False Then Return False
        If pCheckForAdmin = True And IsAdmin = False Then Return False

        ' Opens a connection only as an early test that shows any error under a wait cursor; the
        ' client is discarded and DownloadNewVersionFromFTP opens its own.
        If upgradeFromFTP = True Then
            Dim ftp As FtpClient
            WaitCursor.Show()
            ftp = getFTP()
            WaitCursor.Close()
            If ftp Is Nothing Then Return False
        Else
            If upgradePath = "" Then
                Return False
            Else
                If Directory.Exists(upgradePath) = False Then
                    ShowMsgError(C_Loc.MeldungText($"FE-G1-47{{{upgradePath}}}"))
                    Return False
                End If
            End If
        End If

        Dim upgradeFile As String
        ' Check-only mode returns the temp path the newest package would get, without copying or
        ' downloading; an empty result means no newer package.
        upgradeFile = If(upgradeFromFTP, DownloadNewVersionFromFTP(True), DownloadNewVersionFromFileSystem(True))
        If upgradeFile = "" Then Return False

        Dim strVersionNummber As String = Path.GetFileNameWithoutExtension(upgradeFile)
        strVersionNummber = Replace(Mid(strVersionNummber, InStrRev(strVersionNummber, "ObneZo_") + 7), "_", ".")

        Dim bolYes As Boolean = C_MssgBox.Meldung($"SI-G1-11{{[{strVersionNummber}]}}", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes
        If bolYes = True Then
            If pCheckForAdmin Then
                Dim strAktivUser As String = ""
                ' Collects the IDs of users currently in the database into a comma-separated list.
                Dim users As ArrayList = C_Lock.UsersInDB()
                If users.Count > 0 Then
                    For i As Integer = 0 To users.Count - 1
                        strAktivUser &= If(strAktivUser = "", "", ",") & users(i)
                    Next
                End If
                ' The leading 0 keeps the IN list valid when nobody is logged in. With users 5 and
                ' 7 it reads "IN (05,7)". The current user is excluded.
                Dim ta As DataTable = C_Data.Table("SELECT distinct USERS.KURZ FROM USERS WHERE ID <> " & C_SharedData.ID_User & " AND ID IN (0" & Trim(strAktivUser) & ")")
                ' When the admin check is requested, a Yes counts only if no other user is active.
                bolYes = ta.Rows.Count = 0

                Dim strUsers As String = ""
                For i As Integer = 0 To ta.Rows.Count - 1
                    strUsers &= If(strUsers = "", "", vbCrLf) & ta.Rows(i)("KURZ").ToString
                Next
                If strUsers <> "" Then
                    ' Shows the short names of the blocking users, one per line.
                    C_MssgBox.Meldung($"FE-G1-60{{{strUsers}}}", ucMssgBoxTyp.Fehler, "", "")
                End If

                ta = Nothing
            End If
        End If
        Return bolYes

    End Function

    ''' <summary>
    ''' Installiert die neueste ObneZo-Version aus dem Ordner UPGRADE_VERSION
    ''' </summary>
    ''' <returns>True - Installation erfolgreich </returns>
    Public Function InstallVersion() As Boolean
        Dim strFileSetupZipPath As String = ""

        ' Loads the localized strings with keys 4437 and 311, used as the wait dialog's title and
        ' text.
        Dim Titel = C_Loc.LoadColString(0, "4437,311", "")

        If upgradeFromFTP Then
            WaitFormDialog.ShowForm(Titel("311"), Titel("4437"))
            ' Full mode: the zip is actually downloaded into the temp path here.
            strFileSetupZipPath = DownloadNewVersionFromFTP(False)
            WaitFormDialog.CloseForm()
        Else
            strFileSetupZipPath = DownloadNewVersionFromFileSystem(False)
        End If

        If strFileSetupZipPath = "" Then
            C_MssgBox.Meldung("FE-GL-28{}", ucMssgBoxTyp.Fehler, "", "")
            Return False
        End If

        ' Extracts into a fixed subfolder beside the zip. It is deleted first so files from an
        ' earlier run do not mix in, and so extraction does not hit existing files.
        Dim newVersionpath As String = Path.Combine(Path.GetDirectoryName(strFileSetupZipPath), "ObneZo_updVersion")

        Try
            If Directory.Exists(newVersionpath) Then
                Directory.Delete(newVersionpath, True)
            End If
        Catch e As Exception
            ShowMsgError($" Installation Dir [{newVersionpath}]:{vbCrLf}{e.Message}")
            Return False
        End Try

        WaitFormDialog.ShowForm(Titel("311"), Titel("4437"))

        Try
            Using zip As ZipArchive = ZipFile.Open(strFileSetupZipPath, ZipArchiveMode.Read)
                ZipFileExtensions.ExtractToDirectory(zip, newVersionpath)
            End Using
            WaitFormDialog.CloseForm()
        Catch e As Exception
            WaitFormDialog.CloseForm()
            ShowMsgError($"Unzip Installationspaket:{vbCrLf}{e.Message}")
            Return False
        End Try

        ' Searches all subfolders and uses the first match.
        Dim files() As String = Directory.GetFiles(newVersionpath, "setup.exe", SearchOption.AllDirectories)

        If files.Length = 0 Then
            ShowMsgError($"[setup.exe] fehlt im Installationspaket")
            Return False
        End If

        Dim setupExe As String = files(0)
        Try
            Using p As New Process()
                With p.StartInfo
                    .FileName = setupExe
                    .WindowStyle = ProcessWindowStyle.Normal
                End With

                p.Start()
                ' Blocks until the installer exits. Its exit code is not read, so a True result
                ' means setup was started and finished, not that it succeeded.
                p.WaitForExit()
            End Using

            C_MssgBox.Meldung("IN-GL-27", ucMssgBoxTyp.Hinweis, "", "")

        Catch e As Exception
            ShowMsgError($"Installation [setup.exe] :{vbCrLf}{e.Message}")
            Return False
        End Try

        Return True
    End Function

#Region "Download Part"

    ''' <summary>
    ''' Lade die neueste Version als ZIP Datei aus dem KOnfigurationspfad auf das lokale Temp/Windows Path
    ''' </summary>
    Private Function DownloadNewVersionFromFileSystem(bolOnlyCheck As Boolean) As String
        If Directory.Exists(upgradePath) = False Then Return ""

        Dim di As New DirectoryInfo(upgradePath)
        ' The wildcard is only a prefilter; IsInstaltionPackage enforces the exact name pattern.
        Dim dirInfo() As FileInfo = di.GetFiles("ObneZo*.zip")

        Dim l As List(Of Tuple(Of Version, MyList)) = New List(Of Tuple(Of Version, MyList))
        Dim version As Version

        For i As Integer = 0 To dirInfo.Length - 1
            version = Nothing
            If IsInstaltionPackage(dirInfo(i).Name, version) Then
                If version > appVersionNumber Then
                    ' The copy reads from Item2.Name (given the full source path here), and the
                    ' target name uses Item2.Tag (the bare file name).
                    l.Add(Tuple.Create(version, New MyList(dirInfo(i).FullName, 0, dirInfo(i).Name)))
                End If
            End If
        Next

        If l.Count = 0 Then Return ""


        l = l.OrderByDescending(Function(o) o.Item1).ToList()
        Dim strNewVersionFile As String = Path.Combine(C_SharedData.WindowsTempPath, l(0).Item2.Tag)
        If bolOnlyCheck Then Return strNewVersionFile

        Try
            ' The old copy is removed first because File.Copy without overwrite fails when the
            ' target exists.
            If File.Exists(strNewVersionFile) Then File.Delete(strNewVersionFile)
            File.Copy(l(0).Item2.Name, strNewVersionFile)
        Catch e As Exception
            ShowMsgError($"Installationspaket [{strNewVersionFile}]:{vbCrLf}{e.Message}")
            Return ""
        End Try

        Return strNewVersionFile
    End Function

    ''' <summary>
    ''' Lade die neueste Version als ZIP Datei aus dem KOnfigurationspfad auf das lokale Temo/windows Path
    ''' </summary>
    Private Function DownloadNewVersionFromFTP(bolOnlyCheck As Boolean) As String
        Dim ftp As FtpClient = getFTP()
        If ftp Is Nothing Then Return ""

        Dim ftpList As New List(Of FtpDirectoryEntry)
        ftpList = ftp.ListDirectory()

        Dim r As List(Of Tuple(Of Version, MyList)) = New List(Of Tuple(Of Version, MyList))
        Dim version As Version

        For i As Integer = 0 To ftpList.Count - 1
            ' Skips folders and non-zip entries before the name pattern is tested.
            If ftpList(i).IsDirectory = True Then Continue For
            If New FileInfo(ftpList(i).Name).Extension.Equals(".zip", StringComparison.CurrentCultureIgnoreCase) = False Then Continue For

            version = Nothing
            If IsInstaltionPackage(ftpList(i).Name, version) Then
                If version > appVersionNumber Then
                    r.Add(Tuple.Create(version, New MyList(ftpList(i).Name, 0)))
                End If
            End If
        Next

        If r.Count = 0 Then Return ""

        r = r.OrderByDescending(Function(o) o.Item1).ToList()
        ' The local path uses the remote file name, since DownloadFiles saves under that name in
        ' the temp path.
        Dim strNewVersionFile As String = Path.Combine(C_SharedData.WindowsTempPath, r(0).Item2.Name)
        If bolOnlyCheck Then Return strNewVersionFile

        Try
            If File.Exists(strNewVersionFile) Then File.Delete(strNewVersionFile)
        Catch e As Exception
            ShowMsgError($"Installationspaket [{strNewVersionFile}]:{vbCrLf}{e.Message}")
            Return ""
        End Try

        ' On failure the client's ErrorFTP text is shown.
        If ftp.DownloadFiles(C_SharedData.WindowsTempPath, {r(0).Item2.Name}) = False Then
            ShowMsgError(ftp.ErrorFTP)
            Return ""
        End If

        Return strNewVersionFile

    End Function

    ''' <summary>
    ''' Returns True and sets the version from the four number groups when the name matches, e.g.
    ''' "ObneZo_1_4_4_7.zip" gives 1.4.4.7. Otherwise the version stays Nothing. The pattern is not
    ''' anchored and is case-sensitive.
    ''' </summary>
    Private Shared Function IsInstaltionPackage(pFileName As String, ByRef pVersionByRef As Version) As Boolean
        ' ObneZo_1_4_4_7.zip
        Dim strPattern As String = $"ObneZo_(\d+)_(\d+)_(\d+)_(\d+)\.zip"
        pVersionByRef = Nothing

        Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(pFileName, strPattern)
        If match.Success Then
            pVersionByRef = New Version(CInt(match.Groups(1).Value), CInt(match.Groups(2).Value), CInt(match.Groups(3).Value), CInt(match.Groups(4).Value))
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Builds a client from the first active, user-independent UPGRADE_VERSION row. It returns
    ''' Nothing when no row exists, the access test fails, or the configured directory is missing.
    ''' Any configured directory becomes the current one, so the caller's ListDirectory lists it.
    ''' </summary>
    Private Shared Function getFTP() As FtpClient

        Dim ta As DataTable = C_Data.Table("SELECT EINST_FTP.ID, EINST_FTP.URL_PATH, EINST_FTP.USERNAME, EINST_FTP.PASSWORD , EINST_FTP.DIRECTORY , ISNULL(EINST_FTP.USE_SSL,0) AS USE_SSL , ISNULL(EINST_FTP.PASSIVE_MODE,0) AS PASSIVE_MODE , ISNULL(EINST_FTP.USE_SFTP,0) AS USE_SFTP " & _
        " FROM EINST_FTP " & _
        " WHERE ISNULL(EINST_FTP.UNZULASSIG,0) = 0 AND EINST_FTP.PROPERTY_NAME='UPGRADE_VERSION' AND EINST_FTP.ID_USERS IS NULL ")

        If ta.Rows.Count = 0 Then
            Return Nothing
        End If

        ' Null flag columns were mapped to 0 in the query, so CBool gets False instead of failing.
        ' Debug mode follows the ini key Debug equal to "1".
        Dim ftp As New FtpClient(c_format.PathEnviroVariables(ta.Rows(0)("URL_PATH").ToString), ta.Rows(0)("USERNAME").ToString, ta.Rows(0)("PASSWORD").ToString, CBool(ta.Rows(0)("PASSIVE_MODE"))) With {.DebugMode = C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1", .UseSFTP = CBool(ta.Rows(0)("USE_SFTP")), .UseSsl = CBool(ta.Rows(0)("USE_SSL"))}
        If ftp.CheckAccessFTP(C_SharedData.WindowsTempPath) = False Then
            ShowMsgError(C_Loc.MeldungText($"FE-G1-32{{{ftp.ErrorFTP}}}"))
            Return Nothing
        End If

        If ta.Rows(0)("DIRECTORY").ToString <> "" Then
            If ftp.DirectoryExists(ta.Rows(0)("DIRECTORY").ToString) = False Then
                ShowMsgError(C_Loc.MeldungText($"FE-G1-47{{{ta.Rows(0)("DIRECTORY").ToString}}}"))
                Return Nothing
            End If
            ftp.ChangeDirectory(ta.Rows(0)("DIRECTORY").ToString)
        End If

        Return ftp
    End Function

#End Region

    ''' <summary>
    ''' Wraps any text in message key FE-G1-59 and shows it as an error box.
    ''' </summary>
    Private Shared Sub ShowMsgError(strError As String)
        C_MssgBox.Meldung($"FE-G1-59{{{strError}}}", ucMssgBoxTyp.Fehler, "", "")
    End Sub

End Class
