' Starts the desktop application. It sets up skins and visual styles, then points the shared
' settings path at the XML ini file beside the executable. It parses one pipe-separated
' command-line argument into user, access, address, contract, geo-position and connection values.
' It then settles on a SQL Server connection in one of three ways: by matching or adding the
' passed connection string in the ini file, by letting the user pick among stored entries, or
' through a connection dialog that repeats until a test connect succeeds. Once connected it fills
' shared state, runs the main form, and hands the module name that form returns to one of the Run
' helpers, closing the data connection at the end.
Imports Microsoft.Data.ConnectionUI
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins


''' <summary>
''' Holds only shared members: Main is the entry point, and the other methods are helpers that Main
''' calls in sequence.
''' </summary>
Friend Class AppMgr

    ''' <summary>
    ''' Main combines this file name with the startup folder, so the settings file is always looked
    ''' for next to the executable, not in the current directory.
    ''' </summary>
    Const IniFile As String = "ObneZo_ini.xml"
    'IniFile (Ini - Datei)
    Public Shared FormMain As F_Main

    ''' <summary>
    ''' WinForms and the connection dialog need a single-threaded apartment on the UI thread. The
    ''' CmdArgs parameter is not read; arguments are taken from My.Application.CommandLineArgs
    ''' instead.
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main(CmdArgs As String())
        ' The parsed IDs stay empty strings or zero unless the command line supplies them. An
        ' empty string later means that no record was given, both to F_Main.Run and to the Run
        ' helpers.
        Dim ID_ADR As String = ""
        Dim ID_WPV As String = ""
        Dim ID_GEO_POS As String = ""
        Dim ConnStr As String = ""
        Dim ID_User As Integer = 0
        Dim ID_ACL As Integer = 0
        '----------------------------------------------------------------------------------
        'Neue Benutzeroberfläche
        DevExpress.UserSkins.BonusSkins.Register()
        ' Skins are registered and enabled for normal and MDI forms before any form is created, so
        ' every later window picks up the skin.
        SkinManager.EnableFormSkins()
        SkinManager.EnableMdiFormSkins()
        '----------------------------------------------------------------------------------
        System.Windows.Forms.Application.EnableVisualStyles()
        ' This must run before the first window is created, otherwise WinForms throws.
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
        '----------------------------------------------------------------------------------
        'Datenbankverbindung
        Dim DBConnect As Boolean = False
        '----------------------------------------------------------------------------------
        'Pfad zur Ini_Datei an Klassen weitergeben
        MelriTo.C_SharedData.IniFilePath = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, IniFile)
        ' The path is stored in shared data first, because every later ini call in this method
        ' passes it from there.
        TorreVan.C_XML.IniXmlConfigOpen(MelriTo.C_SharedData.IniFilePath)
        '----------------------------------------------------------------------------------
        'Neue Einstellungen
        TorreVan.C_XML.IniXmlConfigKey("wfpLanguage", "DE", MelriTo.C_SharedData.IniFilePath)
        ' The three-argument calls pass a key, a value and the path, and all of them run before
        ' the two-argument reads below, which return the stored text for a key.
        TorreVan.C_XML.IniXmlConfigKey("wfpStyle", "Metro", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigKey("wfpSkinMetro", "Office 2013", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigKey("WfpSkin", "Office 2010 Silver", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigTileKey("Design", "Practice", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigTileKey("PixelPracticeWidthMinus", "1", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigTileKey("PixelPracticeHeightMinus", "1", MelriTo.C_SharedData.IniFilePath)
        TorreVan.C_XML.IniXmlConfigKey("Debug", "0", MelriTo.C_SharedData.IniFilePath)
        '----------------------------------------------------------------------------------
        'Ini- Datei (XML) einlesen und Skin setzen
        Dim Skin As String
        ' A style of "Metro" selects the wfpSkinMetro key and any other style selects WfpSkin. The
        ' skin finally applied after login is taken from MelriTo.C_SharedData.UserSkin.
        If TorreVan.C_XML.IniXmlConfigKey("wfpStyle", MelriTo.C_SharedData.IniFilePath) = "Metro" Then
            Skin = TorreVan.C_XML.IniXmlConfigKey("wfpSkinMetro", MelriTo.C_SharedData.IniFilePath)
        Else
            Skin = TorreVan.C_XML.IniXmlConfigKey("WfpSkin", MelriTo.C_SharedData.IniFilePath)
        End If
        '----------------------------------------------------------------------------------
        'Setzen der Sprache
        WfpLoc.C_Loc.SetLanguage(TorreVan.C_XML.IniXmlConfigKey("wfpLanguage", MelriTo.C_SharedData.IniFilePath))
        '----------------------------------------------------------------------------------
        'Kommandozeilen argument auswerten
        '   |Anemdung|     | Mandant |    | ID_ADR | | ID_WPV | |    GEO_POS   | 
        '"ObneZo"    + "|" Name       + "|" ID_ADR= + ID_ADR + "|" ID_WPV_K= + ID_WPV   + "|" ID_GEOPOS=GEO_POSITION.ID +"|"
        '"Abk."     + "|" Kurzbez.   + "|" ID_ADR= + ID_ADR + "|" ID_WPV_K= + ID_WPV.Nr + "|" ID_GEOPOS=GEO_POSITION.ID +"|"
        '----------------------------------------------------------------------------------
        If My.Application.CommandLineArgs.Count = 1 Then
            ' Exactly one argument is accepted, with all values packed in it and separated by "|".
            ' Example: "ObneZo|Name|ID_ADR=12|ID_WPV_KOPF=0|ID_GEO_POSITION=345|" gives ID_ADR
            ' "12", ID_WPV "" and ID_GEO_POS "345". The leading parts and the empty part after the
            ' last "|" match no key and are ignored.
            Dim Args() As String = Split(My.Application.CommandLineArgs(0), "|")

            ' Every part is tested against every key with Contains. Key order inside the argument
            ' does not matter, and a repeated key keeps its last value.
            For I As Integer = 0 To Args.Count - 1
                If Args(I).Contains("ID_USERS") Then
                    ' The value is the text between the first and second "=". CInt throws on an
                    ' empty or non-numeric value.
                    ID_User = CInt(Split(Args(I), "=")(1))
                End If
                If Args(I).Contains("ID_ACL") Then
                    ID_ACL = CInt(Split(Args(I), "=")(1))
                End If
                If Args(I).Contains("ID_GEO_POSITION") Then
                    ' The literals "NULL" and "0" both map to an empty string, the marker used
                    ' downstream for "none". IIf evaluates all three Split calls whatever the
                    ' outcome.
                    ID_GEO_POS = CStr(IIf(Split(Args(I), "=")(1) = "NULL" Or Split(Args(I), "=")(1) = "0", "", Split(Args(I), "=")(1)))
                End If
                If Args(I).Contains("ID_WPV_KOPF") Then
                    ID_WPV = CStr(IIf(Split(Args(I), "=")(1) = "NULL" Or Split(Args(I), "=")(1) = "0", "", Split(Args(I), "=")(1)))
                End If
                If Args(I).Contains("ID_ADR") Then
                    ID_ADR = CStr(IIf(Split(Args(I), "=")(1) = "NULL" Or Split(Args(I), "=")(1) = "0", "", Split(Args(I), "=")(1)))
                End If
                If Args(I).Contains("CONN_STR") Then
                    ' Everything after the "CONN_STR=" prefix is kept, including further "=" and
                    ' ";" characters. That is why Mid is used here instead of splitting on "=".
                    ConnStr = Mid(Args(I), Len("CONN_STR=") + 1)
                End If
            Next
        Else
            ' Any other argument count lists every received argument in an error box and ends the
            ' program before any database connection is attempted.
            Dim MssgStr As String = "Fehler: Ungültige Eingabeparameter" + vbNewLine + vbNewLine +
                "Anzahl Eingabeparameter: " & My.Application.CommandLineArgs.Count & vbNewLine
            For I As Integer = 0 To My.Application.CommandLineArgs.Count - 1
                MssgStr += "Eingabeparameter " & (I + 1).ToString() & ": " & My.Application.CommandLineArgs(I) & vbNewLine
            Next
            MelriTo.C_MssgBox.ucMssgBox(MssgStr, MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
            Exit Sub
        End If
        '----------------------------------------------------------------------------------
        'Login direkt in richtiger Datenbank starten, wenn Connectionstring übergeben
        '----------------------------------------------------------------------------------
        'Connectionstring zu XML-Ini hinzufügen
        If ConnStr <> "" Then
            ' Rebuilds the passed connection string from five recognised keys, compared trimmed
            ' and case-insensitive; other keys and parts without "=" are dropped and order is
            ' kept. Example: "Data Source=srv;Initial Catalog=db;Integrated Security=SSPI;Connect
            ' Timeout=5" becomes "Data Source=srv;Initial Catalog=db;Integrated Security=True".
            Dim ConnStr_temp As String = ""
            Dim _ConnStr() As String = ConnStr.Split(CChar(";"))
            For I As Integer = 0 To UBound(_ConnStr)
                If InStr(_ConnStr(I), "=") <> 0 Then
                    Select Case Left(_ConnStr(I), InStr(_ConnStr(I), "=") - 1).Trim().ToUpper()
                        Case "Persist Security Info".ToUpper(), "Data Source".ToUpper(), "Initial Catalog".ToUpper(), "User ID".ToUpper(), "Password".ToUpper()
                            ' Recognised parts keep their original text and are joined with ";"
                            ' only after the first one.
                            ConnStr_temp = ConnStr_temp & IIf(ConnStr_temp = "", "", ";") & _ConnStr(I)
                        Case "Integrated Security".ToUpper()
                            ' A value of False or No is written as "Integrated Security=False";
                            ' any other value is written as "Integrated Security=True".
                            Dim ISecValue As String = Mid(_ConnStr(I), InStr(_ConnStr(I), "=") + 1).Trim().ToLower()
                            ConnStr_temp = ConnStr_temp & IIf(ConnStr_temp = "", "", ";") & "Integrated Security=" & IIf(ISecValue = "false" OrElse ISecValue = "no", "False", "True")
                    End Select
                End If
            Next
            ' Stored entries are those under configuration/connectionStrings with the name
            ' ConnectionMSSQL and the provider System.Data.SqlClient. The loop index counts only
            ' these entries, not every child element.
            Dim Xdoc As XDocument = XDocument.Load(MelriTo.C_SharedData.IniFilePath)
            Dim colMandant = From add In Xdoc.<configuration>.<connectionStrings>.<add> Where add.@name = "ConnectionMSSQL" And add.@providerName = "System.Data.SqlClient"
            Dim ConnExist As Boolean = False
            For I As Integer = 0 To colMandant.Count - 1
                If Not colMandant.ElementAtOrDefault(I).Attribute("connectionString") Is Nothing Then
                    ' An entry counts as the same connection when both its database and server
                    ' names agree; credentials are not compared. The first such entry wins, and
                    ' its position becomes ConnectionIndex.
                    If WfpDAL.C_ConnStr.GetDBName(colMandant.ElementAtOrDefault(I).Attribute("connectionString").Value) = WfpDAL.C_ConnStr.GetDBName(ConnStr_temp) AndAlso WfpDAL.C_ConnStr.GetServerName(colMandant.ElementAtOrDefault(I).Attribute("connectionString").Value) = WfpDAL.C_ConnStr.GetServerName(ConnStr_temp) Then
                        ConnExist = True
                        WfpDAL.C_ConnStr.ConnectionIndex = I
                        Exit For
                    End If
                End If
            Next

            ' With no match, a blank entry is inserted at the head of connectionStrings and the
            ' file is saved before ConnStr_Save receives the rebuilt string. The new entry is
            ' therefore the first of the matching entries.
            If Not ConnExist Then
                Dim xconfig = From config In Xdoc.<configuration>.<connectionStrings> Select config

                Dim configuration As XElement = xconfig(0)

                Dim addcontent As XElement = <add name="ConnectionMSSQL" providerName="System.Data.SqlClient" connectionString=""/>

                configuration.AddFirst(addcontent)
                Xdoc.Save(MelriTo.C_SharedData.IniFilePath)

                WfpDAL.C_ConnStr.ConnStr_Save(ConnStr_temp)

            End If
        Else
            ' Without CONN_STR the user picks a stored entry. A False result means the picker was
            ' cancelled or gave no usable choice, and the program ends.
            If Not ChooseConnection() Then
                Exit Sub
            End If
        End If
        '----------------------------------------------------------------------------------
        ' Login
        '----------------------------------------------------------------------------------
        DBConnect = CheckConnection()

        ' If the configured string fails validation or the test connect, a SQL Server connection
        ' dialog is offered, prefilled with the current string.
        If Not DBConnect Then

            Dim CDialog As New DataConnectionDialog()
            ' The dialog is limited to the SQL Server source and the SqlClient provider. The
            ' lookups below preselect them only when the library's registered names equal the keys
            ' used.
            CDialog.DataSources.Add(DataSource.SqlDataSource)
            CDialog.UnspecifiedDataSource.Providers.Add(DataProvider.SqlDataProvider)
            Dim sources As IDictionary(Of String, DataSource) = New Dictionary(Of String, DataSource)()
            sources.Add(DataSource.SqlDataSource.Name, DataSource.SqlDataSource)
            Dim providers As New Dictionary(Of String, DataProvider)()
            providers.Add(DataProvider.SqlDataProvider.Name, DataProvider.SqlDataProvider)
            Dim selectedSource As DataSource = Nothing
            If sources.TryGetValue("MicrosoftSqlServer", selectedSource) Then
                CDialog.SelectedDataSource = selectedSource
            End If

            Dim selectedProvider As DataProvider = Nothing
            If providers.TryGetValue("System.Data.SqlClient", selectedProvider) Then
                CDialog.SelectedDataProvider = selectedProvider
            End If
            CDialog.ConnectionString = WfpDAL.C_ConnStr.ConnStr
            ' Repeats until a connection string yields a data instance or the user cancels. Each
            ' accepted string is saved before it is tested, so a failed attempt still replaces the
            ' stored one.
            While DBConnect = False
                If DataConnectionDialog.Show(CDialog) = System.Windows.Forms.DialogResult.OK Then
                    ' Save the accepted connection string.
                    WfpDAL.C_ConnStr.ConnStr_Save(CDialog.ConnectionString)

                    Try
                        ' Any exception from the test is swallowed, which leaves DBConnect False
                        ' so the dialog opens again.
                        If Not IsNothing(WfpDAL.C_Data.Instance(WfpDAL.C_ConnStr.ConnStr)) Then
                            DBConnect = True
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    ' Cancelling leaves DBConnect False, so the final Else shows the
                    ' invalid-connection message.
                    Exit While
                End If
            End While
        End If
        '----------------------------------------------------------------------------------
        ' Start Anwendung
        '----------------------------------------------------------------------------------
        If DBConnect Then
            ' The command-line IDs are published to shared data only once a connection exists.
            MelriTo.C_SharedData.ID_ACL = ID_ACL
            MelriTo.C_SharedData.ID_User = ID_User
            ' The list generators that 017's forms use (027 JaldeRio) open their own connection to the same database.
            JaldeRio.C_ObneZoGenDLL.SetConnectionString = WfpDAL.C_ConnStr.ConnStr

            Dim _Table As DataTable

            ' fulltextserviceproperty('isfulltextinstalled') returns 1 when the full-text
            ' component is installed. An empty result or any other value is treated as not
            ' installed.
            _Table = WfpDAL.C_Data.Table("select fulltextserviceproperty('isfulltextinstalled')")
            If _Table.Rows.Count = 0 OrElse _Table.Rows(0)(0).ToString() <> "1" Then
                MelriTo.C_SharedData.isFullTextInstalled = False
            Else
                MelriTo.C_SharedData.isFullTextInstalled = True
            End If
            _Table = Nothing

            '------------------------------------------------------------------------------------------
            'Check is applicaiton exists
            Dim currentProcess As Process = Process.GetCurrentProcess()
            ' Only one instance per executable path may run. Another process with the same name, a
            ' different ID and the same main module file ends this start with an error message.
            For Each proc As Process In Process.GetProcessesByName(currentProcess.ProcessName)
                ' Ignore the current process
                If (proc.Id <> currentProcess.Id) AndAlso (proc.MainModule.FileName = currentProcess.MainModule.FileName) Then
                    MelriTo.C_MssgBox.ucMssgBox("WfpNGgis.exe wird bereits aufgeführt!", MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
                    Exit Sub
                End If
            Next
            '------------------------------------------------------------------------------------------
            Skin = MelriTo.C_SharedData.UserSkin
            'Neue Benutzeroberfläche
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(Skin)
            '------------------------------------------------------------------------------------------
            'Anwendung prüfen, ob lizensiert und Lizenzanzahl der angemeldeten Anwendungen im Hauptfenster
            '------------------------------------------------------------------------------------------
            _Table = WfpDAL.C_Data.Table("wfp_USERS_SEL", {WfpDAL.C_Data.ParBindInt32("ID_USERS", MelriTo.C_SharedData.ID_User)})
            ' If a row is found for ID_User, the user's stored LANGUAGE overrides the language set
            ' from the ini file; with no row, the ini language stays.
            If _Table.Rows.Count <> 0 Then
                WfpLoc.C_Loc.SetLanguage(_Table.Rows(0).Item("LANGUAGE").ToString())
            End If
            _Table = Nothing
            '------------------------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            MelriTo.C_SharedData.LizenzFill()
            ' F_Main.Run receives the parsed IDs and returns the name of the module to open next.
            ' The main form is disposed before that module starts, so one top-level form is alive
            ' at a time.
            Dim MdiName As String = ""

            FormMain = New F_Main

            MdiName = FormMain.Run(ID_GEO_POS, ID_ADR, ID_WPV)

            FormMain.Dispose()
            ' Only "ADR", "WPV", "WO" and "GEM" open a module. Any other return value, including
            ' an empty one, goes straight to closing the connection.
            Select Case MdiName
                Case "ADR"
                    RunAdr(ID_GEO_POS, ID_ADR)
                Case "WPV"
                    RunWPV(ID_GEO_POS, ID_WPV)
                Case "WO"
                    RunWO(ID_GEO_POS)
                Case "GEM"
                    RunGEM(ID_GEO_POS)
            End Select

            ' Runs after whichever module has returned, as the last step of a connected session.
            WfpDAL.C_Data.CloseConnection()

        Else
            MelriTo.C_MssgBox.ucMssgBox("Fehler: Ungültige DB connection. ", MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Opens the address form for ID_ADR and blocks in a message loop until that form closes. Both
    ''' branches make the same calls, so ID_GIS_GEO does not change what is shown.
    ''' </summary>
    Private Shared Sub RunAdr(ID_GIS_GEO As String, ID_ADR As String)
        'Tabelle Adressen........................................
        If ID_GIS_GEO = "" Then
            Dim F_Adr As CalneRio.F_Adresse
            F_Adr = New CalneRio.F_Adresse
            F_Adr.RunMDI(ID_ADR, False, "ADR_WALDB", "Nein")
            ' RunMDI shows the form without waiting: it runs here until the user closes it.
            System.Windows.Forms.Application.Run(F_Adr)
            F_Adr.Dispose()
        Else
            Dim F_Adr As CalneRio.F_Adresse
            F_Adr = New CalneRio.F_Adresse
            F_Adr.RunMDI(ID_ADR, False, "ADR_WALDB", "Nein")
            System.Windows.Forms.Application.Run(F_Adr)
            F_Adr.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Opens F_Waldpflegevertrag either directly for ID_WPV or for a contract found through a geo
    ''' position. Read-only mode follows the WALDPFLEGEVERTRAGE rights node.
    ''' </summary>
    Private Shared Sub RunWPV(ID_GEO_POS As String, ID_WPV As String)
        'Tabelle Waldpflegeverträge........................................

        If ID_GEO_POS = "" Then
            Dim F_WPV As CalneRio.F_Waldpflegevertrag
            F_WPV = New CalneRio.F_Waldpflegevertrag

            F_WPV.Run(ID_WPV, MelriTo.C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE"))
            F_WPV.Dispose()
            ' Dispose of the form in question.
            ' =============================================================================
        Else
            Dim GridPos As String = ""
            Dim GeoPosID As Long = 0
            ' An unparsable geo position leaves GeoPosID at 0.
            Long.TryParse(ID_GEO_POS, GeoPosID)
            Dim _SQL As String
            ' The "=0" prefix keeps the SQL numeric even when the appended text is empty. GeoPosID
            ' 345 yields "=0345", which compares as 345, and an empty ID text would yield "=0".
            ' Only the first row of this lookup is read for the linked Gemarkung and Quasator IDs.
            _SQL = " SELECT  T_GEMARKUNG_GEO.ID_T_GEMARKUNG " & _
                 ", T_QUASATOR_GEO.ID_T_QUASATOR " & _
             "  FROM  GEO_POSITION " & _
                 " LEFT JOIN  T_GEMARKUNG_GEO ON  T_GEMARKUNG_GEO.ID_GEO_POSITION = GEO_POSITION.ID " & _
                 " LEFT JOIN T_QUASATOR_GEO ON T_QUASATOR_GEO.ID_GEO_POSITION = GEO_POSITION.ID " & _
                 " WHERE GEO_POSITION.ID =0" & GeoPosID.ToString()

            Dim Table As DataTable = WfpDAL.C_Data.Table(_SQL)
            If Table.Rows.Count > 0 Then
                Dim _Table As New DataTable
                ' There are three cases, depending on which link IDs are filled: only Quasator,
                ' only Gemarkung, or both. Each case lists the contracts whose WPV_PLAN or
                ' WPV_NACHWEIS rows reference those IDs, grouped to one row per contract. With
                ' neither ID filled, _Table stays an empty new table and no form opens.
                If Table.Rows(0)("ID_T_QUASATOR").ToString <> "" And Table.Rows(0)("ID_T_GEMARKUNG").ToString = "" Then
                    _SQL = " SELECT WPV_KOPF.ID ,T_FWJ.KURZ as [FWJ], WPV_KOPF.NUMMER as [WPV Nr.], ADR.KURZBEZEICHNUNG as [Waldbesitzer]  FROM WPV_KOPF " & _
                             " LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR " & _
                             " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ " & _
                             " LEFT JOIN WPV_PLAN ON WPV_PLAN.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " LEFT JOIN WPV_NACHWEIS ON WPV_NACHWEIS.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " WHERE WPV_PLAN.ID IN " & _
                             " ( SELECT ID_WPV_PLAN FROM WPV_PLAN_T_QUASATOR WHERE ID_T_QUASATOR =0" & _
                             Table.Rows(0)("ID_T_QUASATOR").ToString & " )  " & _
                             "OR WPV_NACHWEIS.ID IN" & _
                             " ( SELECT ID_WPV_NACHWEIS FROM WPV_NACHWEIS_T_QUASATOR WHERE  ID_T_QUASATOR =0" & _
                            Table.Rows(0)("ID_T_QUASATOR").ToString & " )  GROUP BY WPV_KOPF.ID,T_FWJ.KURZ , WPV_KOPF.NUMMER, ADR.KURZBEZEICHNUNG "
                    _Table = WfpDAL.C_Data.Table(_SQL)
                ElseIf Table.Rows(0)("ID_T_QUASATOR").ToString = "" And Table.Rows(0)("ID_T_GEMARKUNG").ToString <> "" Then
                    _SQL = " SELECT WPV_KOPF.ID ,T_FWJ.KURZ as [FWJ], WPV_KOPF.NUMMER as [WPV Nr.], ADR.KURZBEZEICHNUNG as [Waldbesitzer] " & _
                             " FROM WPV_KOPF " & _
                             " LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR " & _
                             " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ " & _
                             " LEFT JOIN WPV_PLAN ON WPV_PLAN.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " LEFT JOIN WPV_NACHWEIS ON WPV_NACHWEIS.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " WHERE WPV_PLAN.ID IN" & _
                             " ( SELECT ID_WPV_PLAN FROM WPV_PLAN_T_GEMARKUNG WHERE   ID_T_GEMARKUNG =0" & _
                             Table.Rows(0)("ID_T_GEMARKUNG").ToString & " )  OR WPV_NACHWEIS.ID IN" & _
                             " ( SELECT ID_WPV_NACHWEIS FROM WPV_NACHWEIS_T_GEMARKUNG WHERE  ID_T_GEMARKUNG =0" & _
                             Table.Rows(0)("ID_T_GEMARKUNG").ToString & " ) " & _
                             " GROUP BY WPV_KOPF.ID , T_FWJ.KURZ , WPV_KOPF.NUMMER, ADR.KURZBEZEICHNUNG "

                    _Table = WfpDAL.C_Data.Table(_SQL)
                ElseIf Table.Rows(0)("ID_T_QUASATOR").ToString <> "" And Table.Rows(0)("ID_T_GEMARKUNG").ToString <> "" Then
                    _SQL = " SELECT WPV_KOPF.ID ,T_FWJ.KURZ as [FWJ], WPV_KOPF.NUMMER as [WPV Nr.], ADR.KURZBEZEICHNUNG as [Waldbesitzer] " & _
                             " FROM WPV_KOPF " & _
                             " LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR " & _
                             " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ " & _
                             " LEFT JOIN WPV_PLAN ON WPV_PLAN.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " LEFT JOIN WPV_NACHWEIS ON WPV_NACHWEIS.ID_WPV_KOPF = WPV_KOPF.ID " & _
                             " WHERE WPV_PLAN.ID IN" & _
                             " ( SELECT ID_WPV_PLAN FROM WPV_PLAN_T_GEMARKUNG WHERE   ID_T_GEMARKUNG =0" & Table.Rows(0)("ID_T_GEMARKUNG").ToString & " ) " & _
                             " OR WPV_NACHWEIS.ID IN" & _
                             " ( SELECT ID_WPV_NACHWEIS FROM WPV_NACHWEIS_T_GEMARKUNG WHERE  ID_T_GEMARKUNG =0" & Table.Rows(0)("ID_T_GEMARKUNG").ToString & " ) " & _
                             "  OR WPV_NACHWEIS.ID IN" & _
                             " ( SELECT ID_WPV_NACHWEIS FROM WPV_NACHWEIS_T_QUASATOR WHERE  ID_T_QUASATOR =0" & Table.Rows(0)("ID_T_QUASATOR").ToString & " ) " & _
                             " OR WPV_PLAN.ID IN " & _
                             " ( SELECT ID_WPV_PLAN FROM WPV_PLAN_T_QUASATOR WHERE ID_T_QUASATOR =0" & Table.Rows(0)("ID_T_QUASATOR").ToString & " ) " & _
                             " GROUP BY WPV_KOPF.ID, T_FWJ.KURZ , WPV_KOPF.NUMMER, ADR.KURZBEZEICHNUNG "
                    _Table = WfpDAL.C_Data.Table(_SQL)
                End If

                ' Several matches open a selection grid built from the same SQL, with GridPos
                ' handed over and checked afterwards. A single match is taken directly, and no
                ' match leaves GridPos empty.
                If _Table.Rows.Count > 1 Then
                    Dim F_Help As New System.Windows.Forms.Form
                    MelriTo.C_Position.GridHelp(F_Help, "Auswahl WPV", GridPos, _SQL)
                    F_Help.Dispose()
                ElseIf _Table.Rows.Count = 1 Then
                    GridPos = _Table.Rows(0)("ID").ToString()
                End If
                ' A form opens only when a contract ID has been settled on.
                If GridPos <> "" Then
                    Dim F_WPV As CalneRio.F_Waldpflegevertrag
                    F_WPV = New CalneRio.F_Waldpflegevertrag

                    F_WPV.Run(GridPos, MelriTo.C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE"))
                    F_WPV.Dispose()
                    ' Dispose of the form in question.
                    ' =============================================================================

                End If
            End If
        End If
        ' Reached on every path through RunWPV, including when no contract was found or opened.
        MelriTo.C_Lock.LockOn_Lizenz("")
    End Sub
    ''' <summary>
    ''' Without a geo position F_A_T_QUASATOR opens through Run; otherwise it opens through RunGis
    ''' for that position. Read-only mode follows the TABELLE rights node.
    ''' </summary>
    Private Shared Sub RunWO(ID_GEO_POS As String)
        If ID_GEO_POS = "" Then
            Dim FwoE As CalneRio.F_A_T_QUASATOR
            FwoE = New CalneRio.F_A_T_QUASATOR
            'nur Einzelansicht
            FwoE.Run(MelriTo.C_Rights.IsNodeReadOnly("TABELLE"))
            FwoE.Dispose()
        Else
            Dim FwoGIS As CalneRio.F_A_T_QUASATOR
            FwoGIS = New CalneRio.F_A_T_QUASATOR
            'nur Einzelansicht
            FwoGIS.RunGis(MelriTo.C_Rights.IsNodeReadOnly("TABELLE"), ID_GEO_POS)
            FwoGIS.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same split for F_A_T_GEMARKUNG, but the GIS call passes an empty Gemarkung ID and
    ''' does not consult the rights node.
    ''' </summary>
    Private Shared Sub RunGEM(ID_GEO_POS As String)
        If ID_GEO_POS = "" Then
            Dim FGemE As CalneRio.F_A_T_GEMARKUNG
            FGemE = New CalneRio.F_A_T_GEMARKUNG
            FGemE.Run(MelriTo.C_Rights.IsNodeReadOnly("TABELLE"))
            FGemE.Dispose()
        Else
            Dim FGemGIS As CalneRio.F_A_T_GEMARKUNG
            FGemGIS = New CalneRio.F_A_T_GEMARKUNG
            Dim ID_Gemarkung As String = ""
            FGemGIS.RunGis(ID_Gemarkung, "", ID_GEO_POS)
            FGemGIS.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Sets ConnectionIndex to the stored entry to use and returns True when one is settled. With
    ''' zero or one entry no prompt appears, and both cases leave the index at 0.
    ''' </summary>
    Private Shared Function ChooseConnection() As Boolean
        Dim ret As Boolean = False

        '------------------------------------------------------------------
        WfpDAL.C_ConnStr.ConnectionIndex = 0
        Dim Xdoc As XDocument = XDocument.Load(MelriTo.C_SharedData.IniFilePath)
        Dim xconfig = From configuration In Xdoc.<configuration>.<connectionStrings> Select configuration
        Dim colMandant = From add In Xdoc.<configuration>.<connectionStrings>.<add> Where add.@name = "ConnectionMSSQL" And add.@providerName = "System.Data.SqlClient"

        If (colMandant.Count = 0) Then
            ret = True
        ElseIf (colMandant.Count = 1) Then
            WfpDAL.C_ConnStr.ConnectionIndex = 0
            ret = True
        Else
            ' A pick list is built only for two or more entries. Its ID column holds the entry's
            ' position, which becomes ConnectionIndex.
            Dim Table As New DataTable
            Table.Columns.Add("ID", GetType(Integer))
            Table.Columns.Add("Data Source", GetType(String))
            Table.Columns.Add("Initial Catalog", GetType(String))
            Table.Columns.Add("Integrated Security", GetType(Boolean))
            Table.Columns.Add("User ID", GetType(String))

            For I As Integer = 0 To colMandant.Count - 1
                ' Each entry is split on ";" and each part on "=". The value taken is the text
                ' after the first "=" up to any second one. Keys are matched with case-sensitive
                ' Contains, so "Server" or "Address" also give the server and "UID" gives the
                ' user.
                Dim ConnectionStr() As String = Split(colMandant.ElementAt(I).@connectionString.ToString(), ";")

                Dim DB As String = ""
                Dim Server As String = ""
                Dim iSecurity As Boolean = False
                Dim User As String = ""

                For II As Integer = 0 To ConnectionStr.Count - 1
                    If ConnectionStr(II).Contains("Initial Catalog") Or ConnectionStr(II).Contains("Database") Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            DB = ConnectionStr(II).Split(CChar("="))(1)
                        End If
                    ElseIf ConnectionStr(II).Contains("Data Source") Or ConnectionStr(II).Contains("Server") Or ConnectionStr(II).Contains("Address") Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            Server = ConnectionStr(II).Split(CChar("="))(1)
                        End If
                    ElseIf ConnectionStr(II).Contains("User ID") Or ConnectionStr(II).Contains("UID") Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            User = ConnectionStr(II).Split(CChar("="))(1)
                        End If
                    ElseIf ConnectionStr(II).Contains("Integrated Security") Or (ConnectionStr(II).Contains("Trusted_Connection")) Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            ' CBool accepts text such as "True" or "False". A value like "SSPI"
                            ' makes it throw here.
                            iSecurity = CBool(ConnectionStr(II).Split(CChar("="))(1))
                        End If
                    End If
                Next
                Table.Rows.Add(I, Server, DB, iSecurity, User)
            Next

            Dim GHDb As New IxreTro.GridHelp
            GHDb.ValueMultiselect = False
            GHDb.ValueCaptionbOK = "Ok"
            GHDb.ValueCaptionbCancel = "Abbrechen"

            Dim GridPos As String = ""
            ' The dialog is half the working-area height. Its width is the working-area width
            ' divided by 4.5 above 1200 pixels, or halved otherwise; for example, a 1920 by 1040
            ' area gives 427 by 520.
            Dim Height As Integer = CInt(Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Height / 2)
            Dim Width As Integer = CInt(If(Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width > 1200, Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width / 4.5, Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size.Width / 2))
            If GHDb.Run(WfpLoc.C_Loc.Language, "Auswahl Datenbank" + "$", GridPos, Table,
                                               "", Width, Height,
                                               200, 800, 0, 0, MelriTo.C_SharedData.Zoom) Then
                ' OK with a non-numeric ValueID leaves ret False, which Main treats like a cancel.
                If IsNumeric(GHDb.ValueID) Then
                    WfpDAL.C_ConnStr.ConnectionIndex = CInt(GHDb.ValueID)
                    ret = True
                End If
            Else
                ret = False
            End If
            GHDb.Dispose()
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Validates the current connection string before opening it. A database name must be present
    ''' and, unless integrated security is "true", so must a user ID and password. The final test is
    ''' whether WfpDAL.C_Data.Instance returns an object, and every failure shows a message and
    ''' returns False.
    ''' </summary>
    Private Shared Function CheckConnection() As Boolean
        Dim DBConnect As Boolean = False

        Try
            Dim ConStr As String = WfpDAL.C_ConnStr.ConnStr

            If ConStr = "" Then
                MelriTo.C_MssgBox.ucMssgBox("Keine Datenbank in der SQL-Verbindung angegeben!", MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
                DBConnect = False
                ' Exit Try skips the remaining checks and goes to the Return with DBConnect False.
                Exit Try
            End If

            Dim IsDBName As Boolean
            Dim IntegratedSecurity As Boolean = False

            Dim ConnectionStr() As String = ConStr.Split(";"c)
            For I As Integer = 0 To ConnectionStr.Count - 1
                ' Keys are matched with case-sensitive Contains, and only a non-empty value after
                ' "=" counts, so "Initial Catalog=" alone fails the check.
                If ConnectionStr(I).Contains("Initial Catalog") Or ConnectionStr(I).Contains("Database") Then
                    If ConnectionStr(I).Split(CChar("=")).Count > 1 Then
                        If ConnectionStr(I).Split(CChar("="))(1) <> "" Then
                            IsDBName = True
                        End If
                    End If
                ElseIf ConnectionStr(I).Contains("Integrated Security") Or ConnectionStr(I).Contains("Trusted_Connection") Then
                    If ConnectionStr(I).Split(CChar("=")).Count > 1 Then
                        ' Only the text "true", in any case, counts as integrated security here.
                        ' Values like "SSPI" or "yes" still require credentials below.
                        If ConnectionStr(I).Split(CChar("="))(1).ToLower() = "true" Then
                            IntegratedSecurity = True
                        End If
                    End If
                End If
            Next

            If IsDBName = False Then
                MelriTo.C_MssgBox.ucMssgBox("Keine Datenbank in der SQL-Verbindung angegeben!", MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
                DBConnect = False
                Exit Try

            End If

            If Not IntegratedSecurity Then
                Dim IsUserName As Boolean
                Dim IsPassword As Boolean

                For II As Integer = 0 To ConnectionStr.Count - 1
                    If ConnectionStr(II).Contains("User ID") Or ConnectionStr(II).Contains("UID") Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            If ConnectionStr(II).Split(CChar("="))(1) <> "" Then
                                IsUserName = True
                            End If
                        End If
                    ElseIf (ConnectionStr(II).Contains("Password") Or ConnectionStr(II).Contains("PWD")) Then
                        If ConnectionStr(II).Split(CChar("=")).Count > 1 Then
                            If ConnectionStr(II).Split(CChar("="))(1) <> "" Then
                                IsPassword = True
                            End If
                        End If
                    End If
                Next


                ' Both the user name and the password must be non-empty; if either is missing, the
                ' check fails.
                If IsUserName = False Or IsPassword = False Then
                    MelriTo.C_MssgBox.ucMssgBox("Keine Anmeldedaten in der SQL-Verbindung angegeben!", MelriTo.ucMssgBoxTyp.ucOk_Error, "", "")
                    DBConnect = False
                    Exit Try

                End If
            End If


            ' The string passes when Instance returns an object for it. A Nothing result shows the
            ' string in an information box and returns False.
            DBConnect = Not IsNothing(WfpDAL.C_Data.Instance(ConStr))
            If Not DBConnect Then
                MelriTo.C_MssgBox.ucMssgBox("Ungültige Connectionstring: " + vbNewLine + ConStr, MelriTo.ucMssgBoxTyp.ucOk_Information, "", "")
            End If
        Catch ex As Exception
            ' On an exception the message is shown, and the result is True only when ucMssgBox
            ' returns 0.
            DBConnect = MelriTo.C_MssgBox.ucMssgBox(ex.Message, MelriTo.ucMssgBoxTyp.ucOk_Information, "", "") = 0
        End Try
        Return DBConnect
    End Function
End Class
