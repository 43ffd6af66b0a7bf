' Starts the reporting executable. It sets up the DevExpress skins and reads the XML ini file
' beside the executable. It takes the connection string, user and ACL IDs and report type from the
' command line, or the IDs from the ini file when there are no arguments. It then opens the
' database and checks the user, and either writes one report file without a form or shows a report
' selection form. Every failure path and the normal end go through CloseApp, which ends the
' process, so no code after a CloseApp call runs.
Imports DevExpress.LookAndFeel
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports DorlaVex
Imports CyvaTra

Public Class AppMgr
    ''' <summary>
    ''' Combined with Application.StartupPath, so the ini file is always looked for in the
    ''' executable's folder, not the working directory.
    ''' </summary>
    Const IniFile As String = "ObneZo_Reports_ini.xml"

    <STAThread()>
    Public Shared Sub Main(ByVal CmdArgs() As String)
        Dim strConnection As String = ""
        ' Both IDs start as "0" through implicit conversion and are only replaced when four, seven
        ' or eight arguments are given.
        Dim strIdAcl As String = 0
        Dim strIdUser As String = 0
        Dim strReportType As String = ""
        Dim withArgs As Boolean = False
        ' Stays a default instance unless seven or eight arguments fill it; it is what report
        ' generation receives for report type PNRX.
        Dim ePar As New ExeParameter ' Parameter from call
        Dim rslDat As String

        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.Skins.SkinManager.EnableMdiFormSkins()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

        C_SharedData.IniFilePath = IO.Path.Combine(Application.StartupPath, IniFile)

        ' --------------------------------------------------------------------------------------
        ' Commandline: [ConnectionStr] [ID_USERS] [ID_ACL] [ReportType]
        '   Connectionstr:  Database connection
        ' --------------------------------------------------------------------------------------
        Select Case My.Application.CommandLineArgs.Count
            ' With no arguments the flag becomes True. Below, that means the IDs are read from the
            ' ini file and C_ConnStr.ConnStr is used without being saved here.
            Case 0
                C_SharedData.IniFilePath = IO.Path.Combine(Application.StartupPath, IniFile)
                ' --------------------------------------------------------------------------------------
                ' Isolate Properties
                ' --------------------------------------------------------------------------------------
                withArgs = True
            Case 4
                strConnection = My.Application.CommandLineArgs(0)
                ' The "0" prefix turns an empty argument into "0", which then fails the zero
                ' checks below. A value such as "17" becomes "017", which still compares as 17.
                strIdUser = "0" & My.Application.CommandLineArgs(1)
                strIdAcl = "0" & My.Application.CommandLineArgs(2)
                strReportType = My.Application.CommandLineArgs(3)
            ' Arguments at indexes 4 to 6 go into the ExeParameter together with the report type.
            ' An eighth argument, when present, becomes CustParam1.
            Case 7, 8
                strConnection = My.Application.CommandLineArgs(0)
                strIdUser = "0" & My.Application.CommandLineArgs(1)
                strIdAcl = "0" & My.Application.CommandLineArgs(2)
                strReportType = My.Application.CommandLineArgs(3)
                ' --------------------------------------------------------------------------------------
                ' Parameter from call
                ' --------------------------------------------------------------------------------------
                ePar = New ExeParameter(strReportType, My.Application.CommandLineArgs(4),
                                        My.Application.CommandLineArgs(5), My.Application.CommandLineArgs(6))
                If My.Application.CommandLineArgs.Count = 8 Then
                    ePar.CustParam1 = My.Application.CommandLineArgs(7)
                End If
            ' Any other count shows the message and ends the process with exit code 1.
            Case Else
                ucMssgBox("Invalid count of parameters, Count {" & My.Application.CommandLineArgs.Count & "}", ucMssgBoxTyp.ErrorOnlyOk, "", "")
                CloseApp("")
        End Select

        ' --------------------------------------------------------------------------------------
        ' Open ini.xml, default Parameters
        ' --------------------------------------------------------------------------------------
        C_XML.IniXmlConfigOpen(C_SharedData.IniFilePath)
        ' Each call passes a default for a key. Several of these keys are read back further down
        ' through the two-argument overload: language, IDs, error handling, SQL timeout and
        ' isolation level.
        C_XML.IniXmlConfigKey("wfpLanguage", "DE", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("wfpStyle", "Metro", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("wfpSkinMetro", "Metropolis Dark", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("WfpSkin", "Office 2010 Silver", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("Debug", "0", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ID_ACL", "0", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ID_USERS", "0", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("ErrorHandling", "1", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("SQLCommandTimeOut", "30", C_SharedData.IniFilePath)
        C_XML.IniXmlConfigKey("SQLIsolationLevel", "READ COMMITTED", C_SharedData.IniFilePath,
                                  "READ UNCOMMITTED|READ COMMITTED|REPEATABLE READ|SNAPSHOT|SERIALIZABLE")

        ' --------------------------------------------------------------------------------------
        ' Save Connectionstring for following threads
        '   here the Connectionstring from the main List
        ' --------------------------------------------------------------------------------------
        If Not withArgs Then
            ' Only a connection string that came from the command line is saved before the
            ' database is opened.
            C_ConnStr.ConnStr_Save(strConnection)
        End If

        ' --------------------------------------------------------------------------------------
        ' Open Database
        ' --------------------------------------------------------------------------------------
        Try
            ' A Nothing instance and a thrown exception both end the process. The exception path
            ' also shows the message, connection string and stack trace.
            If IsNothing(C_Data.Instance(C_ConnStr.ConnStr)) Then
                ucMssgBox("Ungültige Connectionstring: " & C_ConnStr.ConnStr, ucMssgBoxTyp.ErrorOnlyOk, "", "")
                CloseApp("")
            End If
        Catch ex As Exception
            ucMssgBox("SQL connection Fehler" & vbNewLine &
                    ex.Message & vbNewLine & vbNewLine &
                    "Connectionstring: " & C_ConnStr.ConnStr & vbNewLine & vbNewLine &
                    "StackTrace:" & vbNewLine &
                    ex.StackTrace,
                    ucMssgBoxTyp.ErrorOnlyOk, "", "")
            CloseApp("")
        End Try

        ' The ini values also get the "0" prefix, so an empty ID key ends at the zero check just
        ' like an empty argument.
        If withArgs Then
            C_SharedData.ID_ACL = "0" & C_XML.IniXmlConfigKey("ID_ACL", C_SharedData.IniFilePath)
            C_SharedData.ID_User = "0" & C_XML.IniXmlConfigKey("ID_USERS", C_SharedData.IniFilePath)
        Else
            C_SharedData.ID_ACL = strIdAcl
            C_SharedData.ID_User = strIdUser
        End If

        ' Both IDs must be non-zero before any user lookup is run.
        If C_SharedData.ID_ACL = 0 Then
            ucMssgBox("Invalid property value ID_ACL", ucMssgBoxTyp.ErrorOnlyOk, "", "")
            CloseApp("")
        End If

        If C_SharedData.ID_User = 0 Then
            ucMssgBox("Invalid property value ID_User", ucMssgBoxTyp.ErrorOnlyOk, "", "")
            CloseApp("")
        End If

        ' --------------------------------------------------------------------------------------
        ' Language xml from id den user
        ' --------------------------------------------------------------------------------------
        C_Loc.SetLanguage(C_XML.IniXmlConfigKey("wfpLanguage", C_SharedData.IniFilePath))

        ' --------------------------------------------------------------------------------------
        ' View SQL Parameter from .ini.xml
        ' --------------------------------------------------------------------------------------
        Dim KeyText As String = C_XML.IniXmlConfigKey("SQLCommandTimeOut", C_SharedData.IniFilePath)
        ' The timeout is applied only when it is numeric and above 30. For example, "45" sets it,
        ' while "20", "30" or "abc" leave C_Data's own value unchanged.
        If KeyText <> "" Then
            If IsNumeric(KeyText) Then
                If CInt(KeyText) > 30 Then
                    C_Data.SQLCommandTimeOut = KeyText
                End If
            End If
        End If
        KeyText = C_XML.IniXmlConfigKey("SQLIsolationLevel", C_SharedData.IniFilePath)
        ' Any non-blank text is passed to C_Data as is.
        If KeyText.Trim <> "" Then
            C_Data.SQLIsolationLevel = KeyText
        End If

        UserLookAndFeel.Default.SetSkinStyle(C_SharedData.UserSkin, C_SharedData.UserSkinPalette)

        ' --------------------------------------------------------------------------------------
        ' View with ID_User (Language)
        ' --------------------------------------------------------------------------------------
        Dim DtTable As DataTable = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindID("ID_USERS", C_SharedData.ID_User)})
        ' The user row decides the final language: its LANGUAGE and LANGUAGE_CULTURE columns
        ' replace the language set from the ini file above. No row means the ID is unknown, and
        ' the process ends before Rows(0) is read.
        If DtTable.Rows.Count = 0 Then
            ucMssgBox("Invalid property value ID_User", ucMssgBoxTyp.ErrorOnlyOk, "", "")
            CloseApp("")
        End If
        C_Loc.SetLanguage(DtTable.Rows(0).Item("LANGUAGE").ToString, DtTable.Rows(0).Item("LANGUAGE_CULTURE").ToString)
        DtTable = Nothing

        ' --------------------------------------------------------------------------------------
        ' Get global variablen
        ' --------------------------------------------------------------------------------------
        C_SharedData.PathPrintTemp = c_format.PathEnviroVariables(C_Optionen.GetText("AUSDRUCK_TEMP"))
        ' These option texts are read only after the database connection and user check have
        ' succeeded.
        C_SharedData.PathPrintTempLates = c_format.PathEnviroVariables(C_Optionen.GetText("PFAD_TEMPLATES"))

        ' A folder named Ixrira under the system temp directory. If it cannot be created, the
        ' print temp path read just above is used instead, which is why that path is set first.
        C_SharedData.WindowsTempPath = IO.Path.GetTempPath() & "Ixrira" & "\"
        If Not IO.Directory.Exists(C_SharedData.WindowsTempPath) Then
            Try
                IO.Directory.CreateDirectory(C_SharedData.WindowsTempPath)
            Catch ex As Exception
                C_SharedData.WindowsTempPath = C_SharedData.PathPrintTemp
            End Try
        End If

        ' --------------------------------------------------------------------------------------
        ' Error Handeling
        ' --------------------------------------------------------------------------------------
        Dim strErrorHandling As String = C_XML.IniXmlConfigKey("ErrorHandling", C_SharedData.IniFilePath)
        ' Only the exact text "1" installs the handler. With it, an unhandled UI-thread exception
        ' is shown and then ends the process with exit code 1.
        If strErrorHandling = "1" Then
            AddHandler Application.ThreadException, Sub(s, e)
                                                         If e.Exception IsNot Nothing Then
                                                             ucMssgBox("Unhandled exception: " & vbNewLine & e.Exception.ToString, ucMssgBoxTyp.ErrorOnlyOk, "", "")
                                                         End If
                                                         CloseApp("")
                                                     End Sub
        End If

        ' --------------------------------------------------------------------------------------
        ' Run main Form
        ' --------------------------------------------------------------------------------------
        rslDat = ""
        ' Registers the assembly holding CylaRa.C_Reports as trusted, so DevExpress accepts its
        ' types when deserializing.
        DevExpress.Utils.DeserializationSettings.RegisterTrustedAssembly(GetType(CylaRa.C_Reports).Assembly)
        ' PNRX runs without a form and returns the result string that CloseApp prints. Any other
        ' type shows the selection form, after which rslDat stays empty and the process exits with
        ' code 1.
        If strReportType = "PNRX" Then
            Dim m As New C_GenReports
            rslDat = m.GenerateReportFile(ePar)
        Else
            Dim m As New F_ReportAuswahl
            m.Run()
            m.Dispose()
        End If

        CloseApp(rslDat)
    End Sub

    ''' <summary>
    ''' The exit code tells the caller the outcome. An empty strOutput exits with 1 and prints
    ''' nothing. Any other text is written to standard output without a trailing newline, then the
    ''' process exits with 0.
    ''' </summary>
    Private Shared Sub CloseApp(ByVal strOutput As String)
        ' The connection is closed before Environment.Exit, since nothing runs after the process
        ' is ended.
        C_Data.CloseConnection()
        If strOutput = "" Then
            Environment.Exit(1)
        Else
            Console.Write(strOutput)
            Environment.Exit(0)
        End If
    End Sub

End Class
