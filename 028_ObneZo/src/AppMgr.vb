' Starts the ObneZo desktop client and handles its unhandled UI-thread errors. Main resolves the
' XML settings file and seeds its defaults. It applies skin and language, lets ChooseConnection
' pick and persist a SQL Server connection, then checks the connection, the installed version and
' the password store. After that it logs in and opens either the main ribbon window or an address
' window driven by command-line arguments. SetDefaultOptionenPath fills empty path options that
' Main reads right afterwards, and when the ErrorHandling setting is "1",
' Application_ThreadException logs each UI-thread error to an optional XML file and the LOG_APP
' table, shows it and can mail it.
Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports ValvaLia
Imports LanviVo
Imports CyvaTra
Imports WfpLocCore
Imports DorlaVex
Imports SoltaRo
Imports ObtaTro
Imports JaldeRio
Imports CalbeTra
Imports LanreTo
Imports CalneRio
Imports JalviVia
Imports CylaRa

Friend Class AppMgr

    ''' <summary>
    ''' Settings file name used beside the executable whenever the program is not started with
    ''' exactly one argument.
    ''' </summary>
    Private Const IniFile As String = "ObneZo_ini.xml"

    ''' <summary>
    ''' Windows Forms and its dialogs need a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()>
    <Obsolete>
    Public Shared Sub Main(ByVal CmdArgs() As String)

        ' Raw text from the settings file; it is checked before it is handed to C_Data.
        Dim CommandTimeout As String
        Dim IsolationLevel As String
        ' Becomes True only after CheckConnection succeeds; every failure before that leaves Main
        ' through Exit Sub.
        Dim connected As Boolean = False

        'help set UserLookAndFeel on DPI-Aware mode programmatically
        WindowsFormsSettings.SetDPIAware()

        ' Bonus skins are registered before the settings are read, so that a skin name from that
        ' set stored in WfpSkin can be applied by the SetSkinStyle call below.
        DevExpress.UserSkins.BonusSkins.Register()

        Call DevExpress.Skins.SkinManager.EnableFormSkins()
        Call DevExpress.Skins.SkinManager.EnableMdiFormSkins()

        Call Application.EnableVisualStyles()

        ' Exactly one argument is treated as a settings file path; any other count, including the
        ' five or more used for the address start, falls back to the default file beside the
        ' executable.
        Select Case My.Application.CommandLineArgs.Count

            Case 1 ' An .INI file was probably dropped on exe
                C_SharedData.IniFilePath = My.Application.CommandLineArgs(0)

                Dim Path As String = ""

                Try
                    ' Cuts the path at its last backslash to get the folder: "C:\cfg\my.xml" gives
                    ' LastIndexOf 6 and folder "C:\cfg". A path without a backslash gives -1, Left
                    ' throws, and the start is aborted with a message.
                    Path = Left(C_SharedData.IniFilePath, C_SharedData.IniFilePath.LastIndexOf("\"))
                Catch ex As Exception
                    MsgBox(String.Format("Ungültige Parameter für ini Datei '{0} " & vbCrLf & vbCrLf & ex.ToString, My.Application.CommandLineArgs(0)), MsgBoxStyle.Critical)
                    Exit Sub
                End Try

                ' The folder must exist; otherwise the program stops before the settings file is
                ' opened.
                If Directory.Exists(Path) = False Then
                    MsgBox(String.Format("Verzeichnis: {0} existiert nicht!", Path), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            Case Else
                C_SharedData.IniFilePath = Path.Combine(Application.StartupPath, IniFile)
        End Select

        ' Every following settings call and ChooseConnection use this path, so it must be set
        ' before this point.
        C_XML.IniXmlConfigOpen(C_SharedData.IniFilePath)

        ' Each key is paired with a default value here, and some with a list of allowed values;
        ' the reads further down use the two-argument form of the same call.
        C_XML.IniXmlConfigKey("wfpLanguage", "DE", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("WfpSkin", "Office 2010 Silver", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ABIES", "0", C_SharedData.IniFilePath) 'NEW 29.03.2013
        C_XML.IniXmlConfigKey("MdiArbeitsbereich", "0", C_SharedData.IniFilePath)
        '15.01.2013 NEU gibt es in ObneZo_INI schon. 
        C_XML.IniXmlConfigKey("LoginSplashOhneMetroTime", "2000", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("Debug", "0", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ErrorHandling", "1", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("PathWinSend", Application.StartupPath & "\PathWinSend", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("PathWinRec", Application.StartupPath & "\PathWinRec", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("WinRecINI", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("PathTempFiles", Application.StartupPath & "\PathTempFiles", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("PathObneZoHelpDoc", Application.StartupPath, C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("StehendImport", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("FilePathFehlerLog", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("SQLCommandTimeOut", "30", C_SharedData.IniFilePath)
        ' The allowed isolation levels are separated by |; the value read back below is passed to
        ' C_Data unchanged unless it is blank.
        C_XML.IniXmlConfigKey("SQLIsolationLevel", "READ COMMITTED", C_SharedData.IniFilePath, "READ UNCOMMITTED|READ COMMITTED|REPEATABLE READ|SNAPSHOT|SERIALIZABLE")
        C_XML.IniXmlConfigKey("ProxyActive", "0", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ProxyUrl", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ProxyUsername", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ProxyPassword", "", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ProxyPort", "", C_SharedData.IniFilePath)

        ' Grid keys use a separate call with the same default pattern; the first two pass no
        ' choice list, the filter keys pass slash-separated choices.
        C_XML.IniXmlConfigGridKey("PreviewRow", "1", C_SharedData.IniFilePath, "")
        C_XML.IniXmlConfigGridKey("ConditionalFormatting", "1", C_SharedData.IniFilePath, "")
        C_XML.IniXmlConfigGridKey("FilterDisplayStyle", "Visual", C_SharedData.IniFilePath, "Text/Visual")
        C_XML.IniXmlConfigGridKey("FilterViewMode", "VisualAndText", C_SharedData.IniFilePath, "Text/Visual/VisualAndText")

        ' This skin applies application-wide until the login, after which the user's own skin from
        ' C_SharedData replaces it.
        Dim SkinLayout As String = C_XML.IniXmlConfigKey("WfpSkin", C_SharedData.IniFilePath)

        UserLookAndFeel.Default.SetSkinStyle(SkinLayout)

        ' Set default language
        C_Loc.SetLanguage(C_XML.IniXmlConfigKey("wfpLanguage", C_SharedData.IniFilePath))

        CommandTimeout = C_XML.IniXmlConfigKey("SQLCommandTimeOut", C_SharedData.IniFilePath)

        ' The timeout only replaces C_Data's value when the text is numeric and above 30: "45"
        ' sets 45, while "20", "abc" or an empty value keep whatever C_Data already holds.
        If CommandTimeout <> "" Then If IsNumeric(CommandTimeout) Then If CInt(CommandTimeout) > 30 Then C_Data.SQLCommandTimeOut = CommandTimeout

        IsolationLevel = C_XML.IniXmlConfigKey("SQLIsolationLevel", C_SharedData.IniFilePath)

        ' Blank or whitespace-only text keeps C_Data's own isolation level.
        If IsolationLevel.Trim <> "" Then C_Data.SQLIsolationLevel = IsolationLevel

        ' Default ribbon style
        C_SharedData.RibbStyle = 0

        ' Build a can connect recordset
        If ChooseConnection() = False Then Exit Sub

        ' ChooseConnection only selects C_ConnStr.ConnectionIndex; the actual connection test
        ' happens here, and a failed test ends the program before anything else is initialized.
        connected = C_ConnStr.CheckConnection()

        If connected = False Then     ' Connection failure. Exit application
            Exit Sub
        End If

        ' Makes code-page encodings such as Windows-1252 available through Encoding.GetEncoding,
        ' which on current .NET knows only a few Unicode encodings by default.
        Call System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance)

        ' The shared libraries get their own connection strings, one per named entry of
        ' ConnStrObneZo, once the connection is known to work.
        C_LogistikDLL.ApplicationTyp = C_LogistikDLL.AppTyp.ObneZo
        C_LogistikDLL.SetConnectionString = C_ConnStr.ConnStrObneZo("Logistik")
        C_RepSharedData.SetConnectionString = C_ConnStr.ConnStrObneZo("Report")
        C_ObneZoGenDLL.SetConnectionString = C_ConnStr.ConnStrObneZo("Generator")

        ' Must run before the two option reads below, which would otherwise get empty text for
        ' AUSDRUCK_TEMP or PFAD_TEMPLATES on a database where they were never set.
        Call SetDefaultOptionenPath()

        C_SharedData.PathPrintTemp = c_format.PathEnviroVariables(C_Optionen.GetText("AUSDRUCK_TEMP"))

        C_SharedData.PathPrintTempLates = c_format.PathEnviroVariables(C_Optionen.GetText("PFAD_TEMPLATES"))

        C_SharedData.isLayout_2_0 = True

        'Temp.WinServ Pfad Default Directory und NEUE DDL Struktur
        C_SharedData.WindowsTempPath = String.Concat(Path.GetTempPath, "Ixrira\")

        ' Failing to create the folder shows the error and aborts the start.
        If Directory.Exists(C_SharedData.WindowsTempPath) = False Then
            Try
                Directory.CreateDirectory(C_SharedData.WindowsTempPath)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & C_SharedData.WindowsTempPath & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Error, "", "")
                Exit Sub
            End Try
        End If

        'Ribbon Layout Version
        If C_SharedData.isLayout_2_0 Then
            ' isLayout_2_0 is set to True just above, so this block runs on every start that gets
            ' here.
            WindowsFormsSettings.PopupMenuStyle = DevExpress.XtraEditors.Controls.PopupMenuStyle.Classic
            Try
                ' The radial menu reuses the executable's own icon; any failure reading it is
                ' ignored and the default glyph stays.
                DevExpress.XtraBars.Ribbon.RadialMenu.DefaultGlyph = Icon.ExtractAssociatedIcon(System.Reflection.Assembly.GetExecutingAssembly().Location).ToBitmap()
            Catch
            End Try
        End If

        Dim LastVersion As String = C_Reinstall.ReadLastVersion
        Dim AssemblyVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString
        Dim NewVersionInstalled = New Version(AssemblyVersion) > New Version(LastVersion)

        If New Version(LastVersion) > New Version(AssemblyVersion) Then

            C_MssgBox.Meldung("FE-GL-81{" & LastVersion & "}{" & AssemblyVersion & "}", ucMssgBoxTyp.Error, "", "")
            Dim objNewVersion As New C_Upgrade

            If objNewVersion.CheckNewVersion(False) Then
                objNewVersion.InstallVersion()
            End If

            ' Both this branch and the reinstall failure close the database connection before
            ' leaving Main.
            C_Data.CloseConnection()
            Exit Sub
        Else
            If C_Reinstall.RunReinstal(LastVersion, AssemblyVersion, System.Reflection.Assembly.GetExecutingAssembly().GetName.Name.ToString) = False Then
                C_MssgBox.Meldung("FE-GL-67", ucMssgBoxTyp.Error, "", "")
                C_Data.CloseConnection()
                Exit Sub
            End If
            ' Reinstall ok -Check Storage Procedure.
            If NewVersionInstalled = True Then
                ' Stored procedures are checked only on the first start of a newer build, not on
                ' every start.
                C_DBmaintenance.CheckStorageProcedures()
            End If
        End If

        ' Behandelt nicht abgefangene Anwendungsausnahmen.
        If C_XML.IniXmlConfigKey("ErrorHandling", C_SharedData.IniFilePath) = "1" Then
            ' Only registered when ErrorHandling is "1"; with any other value, UI-thread
            ' exceptions are not routed to Application_ThreadException.
            AddHandler Application.ThreadException, AddressOf Application_ThreadException ' ACHTUNG bei FE ERROR HANDLING
        End If

        ' Prüfung ob DPAPI Benutzer vorhanden ist.
        Dim PasswordState As Integer = C_Password.InitializeDPAPI()

        ' State codes as handled here: -1 leads to creating a record for a new user, 0 ends the
        ' program, and any other value continues.
        If PasswordState = -1 Then

            If C_Password.CreateDPAPIRecordForNewUser() = False Then
                C_Data.CloseConnection()
                Exit Sub
            End If
        ElseIf PasswordState = 0 Then
            C_Data.CloseConnection()
            Exit Sub
        End If

        ' CIM Zertefizierung
        Call C_WebService.SetNetSecurityProtocol()

        Call C_WebService.SetProxy()

        ' fulltextserviceproperty('isfulltextinstalled') returns 1 when SQL Server full-text
        ' search is installed; no row or any other value clears the flag.
        Dim TabFTextService As DataTable = C_Data.Table("select fulltextserviceproperty('isfulltextinstalled')")
        If TabFTextService.Rows.Count = 0 OrElse Not TabFTextService.Rows(0)(0).ToString = "1" Then
            C_SharedData.isFullTextInstalled = False
        Else
            C_SharedData.isFullTextInstalled = True
        End If

        TabFTextService = Nothing

        C_SharedData.DemoClient = C_Optionen.GetText("DEMO_CLIENT")

        '30.06.2014 Setzt die Pfadvariablen für das Senden von E-mails. 
        C_AppSettings.LoadSettings(False)

        ' Print XLS
        C_PrintXtra.Print_XLS = C_Optionen.GetNumber("PRINT_XLS") = 1

        Call C_Reports.SetStorageOptions(True)

        WindowsFormsSettings.FindPanelParserKind = DevExpress.Data.Filtering.FindPanelParserKind.Exact

        DevExpress.Utils.SharedImageCollection.AllowModifyingResources = False

        ' The report side receives the DPAPI state and master password held in C_SharedData; this
        ' call comes after C_Password.InitializeDPAPI above.
        Call C_RepSharedData.InitializeDPAPI(C_SharedData.DPAPIEnabled, C_SharedData.DPAPIMasterPassword)

        Call C_RepSharedData.InitReportSettings()

        'AI Generator wird hier registriert!
        C_AI.RegisterAIForDevexpress(False)
        C_AI_Launcher.Register()

        If connected = True Then

            ' Start without args
            If (My.Application.CommandLineArgs.Count = 0) Or (My.Application.CommandLineArgs.Count = 1) Then

                ' When the login can be skipped, the login form is never shown and connected stays
                ' True.
                If C_Login.StartWithoutLogin = True Then

                    connected = True

                Else

                    Dim mdfLogin As New F_Login

                    ' The login form's result decides whether the main window is opened; the form
                    ' is disposed either way.
                    connected = mdfLogin.Run(True)

                    mdfLogin.Dispose()
                End If


                ' Start user 1. Login Kostenstellenwechsel 
                If connected Then

                    Call C_Login.StartOnlyOneTimeAfterLoginFirstUser()

                    ' WXI_Compact maps the palette name onto the predefined SVG palettes, with
                    ' unknown names falling back to the default palette; all other skins pass skin
                    ' and palette names through unchanged.
                    Select Case C_SharedData.UserSkin
                        Case "WXI_Compact"
                            Select Case C_SharedData.UserSkinPalette
                                Case "Darkness" : UserLookAndFeel.Default.SetSkinStyle(SkinSvgPalette.WXICompact.Darkness)
                                Case "Clearness" : UserLookAndFeel.Default.SetSkinStyle(SkinSvgPalette.WXICompact.Clearness)
                                Case "Sharpness" : UserLookAndFeel.Default.SetSkinStyle(SkinSvgPalette.WXICompact.Sharpness)
                                Case "Calmness" : UserLookAndFeel.Default.SetSkinStyle(SkinSvgPalette.WXICompact.Calmness)
                                Case Else : UserLookAndFeel.Default.SetSkinStyle(SkinSvgPalette.WXICompact.Default)
                            End Select
                        Case Else
                            UserLookAndFeel.Default.SetSkinStyle(C_SharedData.UserSkin, C_SharedData.UserSkinPalette)
                    End Select

                    ' When this call returns, control falls through to closing the connections at
                    ' the end of Main.
                    c_mdiRun.RunF_Main_Ribb(Nothing)

                End If

                ' Start with args
            ElseIf (My.Application.CommandLineArgs.Count >= 5) Then
                'Startet die Anwendung aus Geopotter, Adressfinder
                'Parameter 
                If My.Application.CommandLineArgs(3) = "ADR" Then

                    ' Reached when argument 3 is "ADR"; arguments 0 to 2 fill ID_User,
                    ' ID_USER_VERTRETER and ID_ACL before the login check below.
                    C_SharedData.ID_User = My.Application.CommandLineArgs(0)
                    C_SharedData.ID_USER_VERTRETER = My.Application.CommandLineArgs(1)
                    C_SharedData.ID_ACL = My.Application.CommandLineArgs(2)

                    ' The address window opens only if AfterLoginUser accepts these IDs; argument
                    ' 4 is converted with CInt and passed with argument 5 to RunF_Adr.
                    If C_Login.AfterLoginUser(True, False) Then

                        CalneRio.c_mdiRun.RunF_Adr(Nothing, CInt(My.Application.CommandLineArgs(4)), My.Application.CommandLineArgs(5))

                    End If

                End If
            End If
        End If

        ' Reached after the main or address window call returns and on the argument paths that
        ' open nothing; the two library connections are closed as well.
        C_Data.CloseConnection()

        C_LogistikDLL.CloseSqlConnection()
        C_RepSharedData.CloseSqlConnection()
    End Sub

    ''' <summary>
    ''' Fills every listed path option that is empty with a location under the program's start
    ''' directory and leaves options that already have a value untouched. Examples: AUSDRUCK_TEMP
    ''' becomes "&lt;start dir&gt;\ausdruck_temp", WFP32_EXE becomes "&lt;start
    ''' dir&gt;\wfp32_exe\winforst.exe" and PFAD_OLD_DX_REPORT_EXE becomes "&lt;start
    ''' dir&gt;\ReportExe\ObneZo_Reports.exe". Only the option text is set; no folders are created
    ''' here.
    ''' </summary>
    Private Shared Sub SetDefaultOptionenPath()

        Dim strPath As String = Application.StartupPath
        Dim arPath() As String = {"AUSDRUCK_TEMP", "SAP_EXPORT", "ADR_DOKUMENTEN", "PFAD_ERRORPROTOKOLL", "WFP32_EXE", "PFAD_TEMPLATES", "ADR_EXPORT_XML", "ADR_EXPORT_CSV", "WPV_IMPORT_XML", "WPV_EXPORT_XML", "ADR_IMPORT_XML", "PFAD_GIS_IMP_FILE", "PFAD_CIM_IMP", "PFAD_OLD_DX_REPORT_EXE"}

        For i As Integer = 0 To arPath.Length - 1
            If C_Optionen.GetText(arPath(i)) = "" Then
                Select Case arPath(i)
                    Case "WFP32_EXE"
                        ' The second part contains a backslash, so the result is a file inside a
                        ' folder named after the lower-cased key.
                        C_Optionen.SetText(arPath(i), Path.Combine(strPath, arPath(i).ToLower & "\winforst.exe"))
                    Case "PFAD_OLD_DX_REPORT_EXE"
                        C_Optionen.SetText(arPath(i), Path.Combine(strPath, "ReportExe\ObneZo_Reports.exe"))
                    Case Else
                        C_Optionen.SetText(arPath(i), Path.Combine(strPath, arPath(i).ToLower))
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the exception text to ErrNg_&lt;product&gt;_&lt;yyyyMMdd_HHmmss&gt;.txt in the Ixrira
    ''' subfolder of the local application data folder; any failure, for example a missing folder,
    ''' is shown in a modal box instead.
    ''' </summary>
    Private Shared Sub AppDomain_UnhandledException(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)

        Dim LocalAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        'To let the UnhandledExcption function know what is wrong

        Try
            ' ExceptionObject is typed Object; an object that is not an Exception fails this
            ' conversion and ends in the catch below.
            Dim ex As Exception = args.ExceptionObject
            Dim Fehler As String = args.ExceptionObject.ToString

            Dim Filename As String = LocalAppDataPath & "\Ixrira\ErrNg_" & Application.ProductName & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
            Dim myIoStream As StreamWriter = New StreamWriter(Filename)

            myIoStream.WriteLine(ex.ToString)
            myIoStream.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.ApplicationModal)
        End Try

    End Sub

    ' ********************************************************************************************* 
    ' Handle any Threadexceptions that are thrown during execution of this application 
    ' *********************************************************************************************

    Private Shared Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)

        ' ErrorMeldung keeps the outer part of the exception text in full; once a line contains
        ' "End of inner exception stack trace", only lines mentioning OBNEZO in any letter case
        ' are kept. Example: lines A, B, "--- End of inner exception stack trace ---", "at
        ' ObneZo.F_X.Load", "at System.Windows.Forms.Control..." keep A, B and the ObneZo line,
        ' each preceded by a line break.
        Dim ErrorMeldung As String = ""
        Dim lines() As String = Split(e.Exception.ToString, vbCrLf)
        Dim Write As Boolean = True

        For i As Integer = 0 To lines.Length - 1
            If lines(i).Contains("End of inner exception stack trace") Then
                Write = False
            End If
            If Write Then
                ErrorMeldung += vbCrLf & lines(i)
            ElseIf InStr(lines(i).ToUpper, "OBNEZO".ToUpper) Then
                ErrorMeldung += vbCrLf & lines(i)
            End If
        Next

        ' db info
        Dim DbInfo As String = "Datenbank:              " & C_ConnStr.GetDBName
        ' db version
        Dim SQLVersion As String = "Unbekannt"
        ' An empty FilePathFehlerLog setting skips the XML file and goes straight to the database
        ' log.
        Dim FnLog As String = C_XML.IniXmlConfigKey("FilePathFehlerLog", C_SharedData.IniFilePath)



        If FnLog <> "" Then
            Try
                ' A missing folder shows a message and leaves the Try; the database log below
                ' still runs.
                If Not Directory.Exists(Path.GetDirectoryName(FnLog)) Then
                    MsgBox("Log Fehler Xml-Datei ist nicht möglich erstellen." & vbCrLf & "Pfad [" & FnLog & "] ist ungültig.", MsgBoxStyle.Critical)
                    Exit Try
                End If

                Dim ConnStrOnlyDBProvider As String = ""

                ' Only the values of Data Source and Initial Catalog are kept, comma-joined: "Data
                ' Source=srv01;Initial Catalog=Prod;User ID=x" gives "srv01,Prod", and other parts
                ' such as User ID are dropped.
                If C_Data.GetSqlConnectionString <> "" Then
                    Dim arConnStr() As String = C_Data.GetSqlConnectionString.Split(";")

                    For i As Integer = 0 To arConnStr.Length - 1
                        If arConnStr(i).Contains("Data Source") Then
                            ConnStrOnlyDBProvider &= IIf(ConnStrOnlyDBProvider = "", "", ",") & arConnStr(i).Split("=")(1)
                        ElseIf arConnStr(i).Contains("Initial Catalog") Then
                            ConnStrOnlyDBProvider &= IIf(ConnStrOnlyDBProvider = "", "", ",") & arConnStr(i).Split("=")(1)
                        End If
                    Next
                End If

                Dim XmlLogDoc As XDocument = Nothing

                'New Xdocument with Pramas (ObneZo)
                If Not File.Exists(FnLog) Then
                    XmlLogDoc = New XDocument()
                    'Neues XMlDok
                    C_XML.CreateXMLHead(XmlLogDoc, FnLog, "ObneZo", "APP_FEHLER_LOG", "FEHLER_LOG", String.Empty, String.Empty)
                End If

                ' Load Neues Document. für alle
                XmlLogDoc = XDocument.Load(FnLog)

                'Info: jeder Fehler wird als neuer Eintrag erstellt. 
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").ElementAtOrDefault(0).AddFirst(New XElement("FEHLER_LOG", ""))
                ' AddFirst above puts the new FEHLER_LOG at the front of the first DATA element,
                ' so ElementAtOrDefault(0) in this and each following line addresses that new
                ' entry, and older entries stay below it, newest first.
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("VERSION", System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("DATUM", System.DateTime.Now.ToString("dd.MM.yyyy")))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("TIME", System.DateTime.Now.ToString("HH:mm:ss")))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("ID_USER", C_SharedData.ID_User))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("ID_ACL", C_SharedData.ID_ACL))
                ' Server and catalog pair, or the DbInfo text when no connection string is
                ' available.
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("DB_NAME", If(ConnStrOnlyDBProvider = "", DbInfo, ConnStrOnlyDBProvider)))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("FEHLER_KURZ", e.Exception.Message))
                XmlLogDoc.Elements("APP_FEHLER_LOG").Elements("DATA").Elements("FEHLER_LOG").ElementAtOrDefault(0).Add(New XElement("FEHLER_LANG", ErrorMeldung))

                ' The whole file is rewritten on each error.
                XmlLogDoc.Save(FnLog)

            Catch NullReferenceException As Exception
                ' Despite the variable's name this catches any exception; the failure is shown and
                ' the database log still runs.
                MsgBox("Log Fehler Xml-Datei ist nicht möglich erstellen oder sonstige Fehler." & vbCrLf & NullReferenceException.Message, MsgBoxStyle.Critical)
            End Try

        End If

        ' IsTransactionActive decides at the end whether the UI thread is ended;
        ' IsErrorDetailsShown picks which fallback message the catch shows.
        Dim IsTransactionActive As Boolean = False
        Dim IsErrorDetailsShown As Boolean = False

        Try
            ' log this error to error log file
            Dim SQLdbLangName As String = ""
            Dim NewIDLogApp As String = ""
            Dim SQLdbUserName As String = ""

            ' SQL version, ACL name and user short name are looked up only for the message text;
            ' each keeps its default when no row comes back.
            Dim db As DataTable = C_Data.Table("SELECT @@version")

            If db.Rows.Count > 0 Then SQLVersion = db.Rows(0)(0).ToString
            db = Nothing

            ' The literal 0 before the ID keeps the query valid when the ID renders as empty text,
            ' which then reads ID=0; an ID of 12 reads ID=012, which SQL Server compares as 12.
            db = C_Data.Table("SELECT ACL.LANG FROM ACL WHERE ID=0" & C_SharedData.ID_ACL)

            If db.Rows.Count > 0 Then SQLdbLangName = db.Rows(0)(0).ToString
            db = Nothing

            Dim db2 As DataTable = C_Data.Table("SELECT USERS.KURZ FROM USERS WHERE ID=0" & C_SharedData.ID_User)

            If db2.Rows.Count > 0 Then SQLdbUserName = db2.Rows(0)(0).ToString
            db2 = Nothing

            'Check Licence
            Dim Name As String = ""
            Dim Abteilung As String = ""
            Dim Auftraggeber As String = ""
            Dim Vertragsbeginn As String = ""

            Dim lic As New C_Licence
            ' Receives the four licence strings that the message box and mail show in their
            ' licence block.
            lic.Lizenz("", Name, Abteilung, Auftraggeber, Vertragsbeginn)

            ' An open transaction is rolled back before the insert so that the LOG_APP row is not
            ' part of the failed work; the flag also keeps the application running at the end.
            If C_Data.TransactionIsActive Then
                IsTransactionActive = True

                Call C_Data.Rollback()
            End If

            ' IDs of 0 become NULL; version, DbInfo and message are cut to 15, 200 and 1000
            ' characters, and single quotes are doubled so that it's is sent as it''s. SELECT
            ' SCOPE_IDENTITY() in the same batch returns the new row's ID, read from the first
            ' cell.
            NewIDLogApp = C_Data.Table("INSERT INTO LOG_APP (ID_USERS, ID_ACL, APP_VERSION, DB_NAME, ERROR_KURZ, ERROR_LANG) " _
                                     & "VALUES (" & IIf(C_SharedData.ID_User = 0, "NULL", C_SharedData.ID_User) & "," _
                                     & IIf(C_SharedData.ID_ACL = 0, "NULL", C_SharedData.ID_ACL) & "," _
                                     & "'" & Replace(Left(System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString, 15), "'", "''") & "'," _
                                     & "'" & Replace(Left(DbInfo, 200), "'", "''") & "'," _
                                     & "'" & Replace(Left(e.Exception.Message, 1000), "'", "''") & "'," _
                                     & "'" & Replace(e.Exception.ToString, "'", "''") & "') SELECT SCOPE_IDENTITY()").Rows(0)(0).ToString

            ' The LOG_APP ID is formatted with the pattern 000000, e.g. 42 as 000042, and is
            ' reused in the mail subject.
            Dim exceptionMessage As String = "Fehler Nr.: " & c_format.to_string(NewIDLogApp, "000000") & vbCrLf &
         vbCrLf & "Unbehandelte Ausnahme in der Anwendung. Die Anwendung kann nicht fortsetzen.$" & vbCrLf & vbCrLf & "Fehlerbeschreibung: " & vbCrLf & e.Exception.Message & vbCrLf
            ' exceptionMessage1 adds database, version, user, ACL, date and licence details, and
            ' exceptionMessage2 holds the full exception text; both go into the detail text of the
            ' box and into the mail attachment.
            Dim exceptionMessage1 As String = exceptionMessage & vbCrLf & vbCrLf & DbInfo & vbCrLf &
         "MsSQL DB Version: " & SQLVersion & _
         Application.ProductName & " Version: " & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & vbCrLf &
         "Benutzer ID:            " & C_SharedData.ID_User & vbCrLf &
         IIf(SQLdbUserName = "", "", "Benutzer Name:          " & SQLdbUserName & vbCrLf) &
         "ACL ID:                 " & C_SharedData.ID_ACL & vbCrLf &
         IIf(SQLdbLangName = "", "", "ACL Name:               " & SQLdbLangName) & vbCrLf &
         "System Datum:           " & DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss") & vbCrLf & vbCrLf &
         "Lizenz: " & vbCrLf & Name & vbCrLf & Abteilung & vbCrLf & Auftraggeber & IIf(Auftraggeber = "", Vertragsbeginn, " " & Vertragsbeginn) & vbCrLf & vbCrLf
            Dim exceptionMessage2 As String = "Fehlerbeschreibung: " & vbCrLf & vbCrLf & e.Exception.ToString
            Dim myErrLogSpeicherpfad As String = C_SharedData.WindowsTempPath

            'Funktion Err App in DB Eintragen und nach Speicherpfad abfragen!!!
            Call ObraBex.ucMssgBox.v(exceptionMessage & " " & ErrorMeldung, "Fehler", ObraBex.ucMssgBox.ucMssgBoxTyp.Error, C_Loc.Language, myErrLogSpeicherpfad, C_SharedData.Zoom, exceptionMessage1 & exceptionMessage2)
            ' Set right after the box, so that a failure in the mail part shows only the short
            ' logging error instead of repeating the whole report.
            IsErrorDetailsShown = True

            'Mail Achtung
            Dim FehlerEmail As String = C_Optionen.GetText("FEHLER_APP_MAIL").ToString
            Dim ErrMsg As String = ""
            ' The validated address, not the raw option, is used as the recipient; an empty result
            ' skips the mail offer.
            Dim FehlerEmailValid As String = C_MailChecking.ValidEmailAddress(FehlerEmail, ErrMsg)

            If FehlerEmailValid <> "" Then
                ' The mail is only prepared after the user answers Yes.
                If C_MssgBox.Meldung("SI-GL-07", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    ' .true. wenn die Konfiguration mit den Werten eingelesen werden kann
                    Dim SmtpConfig As C_MailConfigaration
                    SmtpConfig = C_AppSettings.SmtpConfigEmailFehler

                    '.true wenn die Konfiguration auch valide ist
                    SmtpConfig.ValidData()

                    ' ValidData runs first so that IsValid and ErrorMessage reflect the current
                    ' SMTP settings; an invalid configuration is reported with its error text
                    ' instead of sending.
                    If SmtpConfig.IsValid Then
                        ' Hier beginnt die Montage
                        ' Hier beginnt die Montage
                        Dim oldCursor As Cursor

                        ' The wait cursor is restored before SendEmail is called, so it covers
                        ' only building the body and attachment.
                        oldCursor = Cursor.Current
                        Cursor.Current = Cursors.WaitCursor

                        'Funktion Exe Version und nach Speicherpfad abfragen!!!
                        Dim Body As String = exceptionMessage & vbCrLf & vbCrLf & _
                            "<table><tr><td>" & "Datenbank:              </td><td></td><td>" & Replace(DbInfo, "DB:", "") & "</td></tr><tr><td>" & Application.ProductName & " Version:</td><td></td><td>" & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & "</td></tr><tr><td>" & _
                             "Benutzer ID:</td><td></td><td>" & C_SharedData.ID_User & "</td></tr><tr><td>" & "Benutzer Name:</td><td></td><td>" & SQLdbUserName & "</td></tr><tr><td>" & _
                             "ACL ID:</td><td></td><td>" & C_SharedData.ID_ACL & "</td></tr><tr><td>" & "ACL Name:</td><td></td><td>" & SQLdbLangName & "</td></tr><tr><td>" & _
                             "System Datum:</td><td></td><td>" & DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss") & "</td></tr></table></br></br>" & _
                             "Lizenz: " & vbCrLf & Name & vbCrLf & Abteilung & vbCrLf & Auftraggeber & IIf(Auftraggeber = "", Vertragsbeginn, " " & Vertragsbeginn) & vbCrLf & vbCrLf

                        'Add attachment
                        Dim NewAttachment As String = ""
                        ' The attachment is written only when the temp folder exists; with no
                        ' folder the empty path is passed on, and a write failure is ignored while
                        ' the file path is still attached.
                        If myErrLogSpeicherpfad <> "" AndAlso Directory.Exists(myErrLogSpeicherpfad) Then
                            ' File name pattern Err_App_<yyyyMMdd_HHmmss>.txt inside the temp
                            ' folder.
                            NewAttachment = String.Concat(myErrLogSpeicherpfad, "\Err_App_", DateTime.Now.ToString("yyyyMMdd_HHmmss"), ".txt")

                            Try
                                If Dir(NewAttachment) <> "" Then
                                End If
                                Dim myIoStream As StreamWriter = New StreamWriter(NewAttachment)
                                myIoStream.WriteLine(IIf(exceptionMessage1 = "", Body, exceptionMessage1 & exceptionMessage2))
                                myIoStream.Close()
                            Catch

                            End Try
                        End If

                        Dim tmpMail As New C_MailData(FehlerEmailValid)

                        With tmpMail
                            .MailSubject = "ObneZo Fehler Protokoll (ID" & c_format.to_string(NewIDLogApp, "000000") & ")"
                            ' Line breaks become <br> because the body is sent as HTML with a
                            ' table.
                            .MailBody = Replace(Body, vbCrLf, "<br>")
                            .AddAttachemnt(NewAttachment)

                        End With

                        Dim tmp As New C_MailClient(SmtpConfig, tmpMail)

                        Cursor.Current = oldCursor

                        'Meldung thread exception
                        If tmp.SendEmail Then
                            ' Success and failure are both shown as information messages, the
                            ' failure with the client's error text.
                            C_MssgBox.Meldung("IN-GL-37{ObneZo}{" & FehlerEmailValid & "}", ucMssgBoxTyp.Information, "", "")
                        Else
                            C_MssgBox.Meldung("IN-GL-38{" & tmp.ErrorMessage & "}", ucMssgBoxTyp.Information, "", "")
                        End If
                    Else
                        C_MssgBox.Meldung("IN-GL-38{" & SmtpConfig.ErrorMessage & "}", ucMssgBoxTyp.Information, "", "")
                    End If
                End If
            End If

        Catch ex As Exception
            ' Before the report box was shown, the fallback box carries the full report plus the
            ' logging error; afterwards it shows only the logging error.
            If Not IsErrorDetailsShown Then
                MsgBox("Fehler " & vbCrLf & "Unbehandelte Ausnahme in der Anwendung. Die Anwendung kann nicht fortsetzen.$" & vbCrLf & vbCrLf & "Fehlerbeschreibung: " & vbCrLf & (If(ErrorMeldung = "", e.Exception.ToString, ErrorMeldung)) & vbCrLf & vbCrLf & vbCrLf & _
                 DbInfo & vbCrLf & _
                 "MsSQL DB Version: " & SQLVersion & _
                 Application.ProductName & " Version: " & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & vbCrLf & _
                 "Benutzer ID: " & C_SharedData.ID_User & vbCrLf & _
                 "ACL ID: " & C_SharedData.ID_ACL & vbCrLf & vbCrLf & vbCrLf & "Log ThreadException Fehler:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical)
            Else
                MsgBox("Log ThreadException Fehler:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical)
            End If

        End Try

        ' ExitThread ends the UI message loop only when no transaction was open; after a rollback
        ' the application keeps running.
        If Not IsTransactionActive Then
            Application.ExitThread()
        End If

    End Sub

    ' ********************************************************************************************* 
    ' Choose from connections of xml file an open it
    ' return true if connection selected. All others function as false.
    ' *********************************************************************************************

    Private Shared Function ChooseConnection() As Boolean

        ' Returns True when zero or one matching connection exists, or when the user picks a
        ' numeric row in the selection dialog; a cancelled dialog or a non-numeric choice returns
        ' False and Main ends.
        Dim connected As Boolean = False

        C_ConnStr.ConnectionIndex = 0

        ' Reads the same settings file Main resolved, so it must run after IniFilePath is set.
        Dim doc As XDocument = XDocument.Load(C_SharedData.IniFilePath)
        Dim xeconn = doc.Elements("configuration").Elements("connectionStrings")
        Dim xestrings = doc.Elements("configuration").Elements("connectionStrings").Elements("add")
        ' Only add entries named ConnectionMSSQL with provider System.Data.SqlClient count; other
        ' entries in connectionStrings are ignored.
        Dim filtered = From element In xestrings
                       Where element.@name = "ConnectionMSSQL" And element.@providerName = "System.Data.SqlClient"

        If filtered.Any = False Then
            ' With no matching entry this still returns True with index 0, and CheckConnection in
            ' Main then decides whether a connection can be made.
            connected = True ' No connections; allow direct connection
        ElseIf filtered.Count = 1 Then
            C_ConnStr.ConnectionIndex = 0
            connected = True
        Else

            Dim tab As New DataTable
            tab.Columns.Add("ID", GetType(Integer))
            tab.Columns.Add("Data Source", GetType(String))
            tab.Columns.Add("Initial Catalog", GetType(String))
            tab.Columns.Add("Integrated Security", GetType(Boolean))
            tab.Columns.Add("User ID", GetType(String))

            ' Each candidate becomes a row whose ID is its position in the filtered list; that
            ' position is what the dialog returns.
            For i As Integer = 0 To filtered.Count - 1
                Dim arConnStr() As String = Split(filtered.ElementAt(i).@connectionString.ToString, ";")
                Dim DataSource As String = ""
                Dim Database As String = ""
                Dim IntegratedSecurity As Boolean = False
                Dim UserName As String = ""

                For i2 As Integer = 0 To arConnStr.Length - 1

                    ' Parts are matched by substring in this order, so each part goes to the first
                    ' group whose key it contains:
                    ' "Server=srv01;Database=Prod;Trusted_Connection=True" gives Data Source
                    ' srv01, Initial Catalog Prod and Integrated Security True. Parts with nothing
                    ' after = are skipped.
                    If arConnStr(i2).Contains("Initial Catalog") Or arConnStr(i2).Contains("Database") Then
                        If arConnStr(i2).Split("=").Length > 1 Then Database = arConnStr(i2).Split("=")(1)
                    ElseIf arConnStr(i2).Contains("Data Source") Or arConnStr(i2).Contains("Server") Or arConnStr(i2).Contains("Address") Then
                        If arConnStr(i2).Split("=").Length > 1 Then DataSource = arConnStr(i2).Split("=")(1)
                    ElseIf arConnStr(i2).Contains("User ID") Or arConnStr(i2).Contains("UID") Then
                        If arConnStr(i2).Split("=").Length > 1 Then UserName = arConnStr(i2).Split("=")(1)

                    ElseIf arConnStr(i2).Contains("Integrated Security") Or arConnStr(i2).Contains("Trusted_Connection") Then
                        If arConnStr(i2).Split("=").Length > 1 Then IntegratedSecurity = CBool(arConnStr(i2).Split("=")(1))
                    End If
                Next
                tab.Rows.Add(i, DataSource, Database, IntegratedSecurity, UserName)
            Next

            Dim ValueId As String = ""
            Dim dlg As New F_DB_Auswahl

            If dlg.Run(tab, ValueId, C_Loc.Language) Then

                If IsNumeric(dlg.ValueID) Then

                    ' Picking the first entry (ID 0) leaves the file unchanged.
                    C_ConnStr.ConnectionIndex = dlg.ValueID
                    If C_ConnStr.ConnectionIndex > 0 AndAlso filtered.ElementAtOrDefault(dlg.ValueID) IsNot Nothing Then
                        ' A copy of the chosen element is parsed before the original is removed,
                        ' then inserted at the front of the first connectionStrings element and
                        ' saved. The choice thus becomes entry 0 on the next start, and
                        ' ConnectionIndex is reset to 0 to match.
                        Dim newElement As XElement = XElement.Parse(filtered.ElementAtOrDefault(dlg.ValueID).ToString)
                        filtered.ElementAtOrDefault(dlg.ValueID).Remove()
                        xeconn.ElementAtOrDefault(0).AddFirst(newElement)
                        C_ConnStr.ConnectionIndex = 0
                        doc.Save(C_SharedData.IniFilePath)
                    End If

                    connected = True
                End If
            Else
                connected = False
            End If
            ' The dialog is disposed on both outcomes.
            dlg.Dispose()
        End If

        Return connected

    End Function

End Class
