' Integration tests for the CalneRio application layer against a SQL Server test catalog, reached
' through the shared static C_Data connection. xUnit builds the class once per test. The
' constructor points the database-folder variables at a fresh temp folder and at the repository's
' db folder, opens one connection, then resets C_Data onto the test connection string; Dispose
' closes the connection and deletes the folder. The form tests read non-public controls by
' reflection and queue their clicks with BeginInvoke from Shown, so the steps run once the form is
' displayed inside Run(False). Message boxes are redirected to a log file through
' OBNEZO_MESSAGEBOX_LOG, so their text can be asserted on.
Imports System.IO
Imports CalneRio
Imports DorlaVex
Imports LanviVo
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' 017_CalneRio on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class CalneRioTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder for each test instance; Dispose deletes it again.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "calnerio-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Uses the local default instance with Windows authentication and a fixed test catalog.
    ''' </summary>
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        ' Both folder variables are set before the first open below.
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        ' The schema variable is set only around that first open and is cleared before the test's
        ' own connections are made.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' Closing first drops any connection a previous test left in the shared C_Data, so this
        ' test starts on _connStr.
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    ''' <summary>
    ''' Walks up from the test binary folder until a directory contains db/01_schema.sql, then
    ''' returns that db folder.
    ''' </summary>
    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the shared connection before the folder it may use is deleted.
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub Init_QGISfile_WritesTheLayerActionThatStartsWfpNGgis_AndTheExtentOfTheContractAreas()
        ' These ids are written into the layer action, where the assertion expects ID_USERS=3 and
        ' ID_ACL=2.
        C_SharedData.ID_User = 3
        C_SharedData.ID_ACL = 2
        C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES ('OBNEZO_GIS', 'gis')")
        ' One polygon spanning x 10 to 30 and y 20 to 40. As the first row in the fresh table it
        ' gets ID 1, which the district and contract link rows use. The extent written below is
        ' therefore xmin 10 and ymax 40.
        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('POLYGON ((10 20, 30 20, 30 40, 10 40, 10 20))')")
        C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG_GEO (ID_T_GEMARKUNG, ID_GEO_POSITION) VALUES (5, 1)")
        C_Data.ExecuteSQL("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (7, 1)")
        C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_USERS, ID_T_GEMARKUNG, ID_T_QUASATOR) VALUES (3, 5, 7)")
        Dim qgs As String = Path.Combine(_dir, "wpv.qgs")
        ' A minimal project with a placeholder extent of 0 to 1 and one layer action;
        ' Init_QGISfile rewrites both in the file.
        File.WriteAllText(qgs, "<qgis><mapcanvas><extent><xmin>0</xmin><ymin>0</ymin><xmax>1</xmax><ymax>1</ymax></extent></mapcanvas>" &
                               "<projectlayers><maplayer><datasource></datasource><attributeactions>" &
                               "<actionsetting type=""0"" name=""Open"" action=""x ID_GEO_POSITION=[%ID%]""/>" &
                               "</attributeactions></maplayer></projectlayers></qgis>")

        ' The last two arguments reappear in the action as ID_ADR=12 and ID_WPV_KOPF=34.
        C_Map.Init_QGISfile(qgs, "WPV", "12", "34")

        Dim doc = XDocument.Load(qgs)
        Assert.Equal("10", doc.<qgis>.<mapcanvas>.<extent>.<xmin>.Value)
        Assert.Equal("40", doc.<qgis>.<mapcanvas>.<extent>.<ymax>.Value)
        Dim action As String = doc...<actionsetting>.@action
        ' The action starts WfpNGgis.exe under the folder named in OPTIONEN. Its quoted parameters
        ' carry the layer's ID placeholder, the user, ACL, contract and address ids, then the
        ' connection string, and end with a closing quote.
        Assert.StartsWith(Path.Combine("gis", "WfpNGgis.exe") & " "" ID_GEO_POSITION=[%""ID""%]|ID_USERS=3|ID_ACL=2|ID_WPV_KOPF=34|ID_ADR=12|CONN_STR=", action)
        Assert.Contains("Initial Catalog=ObneZoTest", action)
        Assert.EndsWith("""", action)
    End Sub

    <Fact>
    Public Sub Init_QGISfile_WritesTheExtentWithADecimalPoint_UnderAGermanCulture()
        C_SharedData.ID_User = 3
        ' Fractional coordinates make the number format visible in the written extent.
        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('POLYGON ((10.5 20, 30 20, 30 40.25, 10.5 40.25, 10.5 20))')")
        C_Data.ExecuteSQL("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (7, 1)")
        C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_USERS, ID_T_QUASATOR, KENNUNG_HERKUNFT) VALUES (3, 7, 'ADR_WO')")
        Dim qgs As String = Path.Combine(_dir, "adr.qgs")
        File.WriteAllText(qgs, "<qgis><mapcanvas><extent><xmin>0</xmin><ymin>0</ymin><xmax>1</xmax><ymax>1</ymax></extent></mapcanvas></qgis>")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Under de-DE the decimal separator is a comma, yet the extent must be written with a
        ' point, as 10.5 and 40.25.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            ' Called with an empty last argument for the ADR_WO origin.
            C_Map.Init_QGISfile(qgs, "ADR_WO", "12", "")
        Finally
            ' Restores the culture even if the call throws, so other tests are not affected.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim extent = XDocument.Load(qgs).<qgis>.<mapcanvas>.<extent>.Single()
        Assert.Equal("10.5 40.25", extent.<xmin>.Value & " " & extent.<ymax>.Value)
    End Sub

    <Fact>
    Public Sub SetProxy_TakesTheProxyOfTheIni_AndRefusesOneWithoutPort()
        Dim ini As String = Path.Combine(_dir, "ObneZo_ini.xml")
        Dim iniBefore As String = C_SharedData.IniFilePath
        ' The ini path and the process-wide default proxy are both saved, so Finally can restore
        ' them for other tests.
        Dim proxyBefore As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Try
            ' The ini keys as AppMgr.Main writes them at a first start, here with a proxy switched on.
            C_SharedData.IniFilePath = ini
            ' Creates the ini file, then writes the three proxy keys that SetProxy reads.
            CyvaTra.C_XML.IniXmlConfigOpen(ini)
            CyvaTra.C_XML.IniXmlConfigKey("ProxyActive", "1", ini)
            CyvaTra.C_XML.IniXmlConfigKey("ProxyUrl", "proxy.example", ini)
            CyvaTra.C_XML.IniXmlConfigKey("ProxyPort", "3128", ini)

            ' Without arguments SetProxy takes url and port from the ini and installs them as the
            ' default proxy. Any http request is then routed to that host and port.
            Assert.True(C_WebService.SetProxy())
            Assert.Equal("http://proxy.example:3128/", Net.WebRequest.DefaultWebProxy.GetProxy(New Uri("http://example.org/")).ToString())

            Dim log As String = Path.Combine(_dir, "messages.log")
            ' Message boxes go to this log instead of waiting for a user.
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
            Try
                ' A port of 0 is refused with False, and the message is written to the log.
                Assert.False(C_WebService.SetProxy("proxy.example", 0, "", ""))
            Finally
                Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
            End Try
            Assert.Contains("Proxy Eintellungen: Url , Port", File.ReadAllText(log))
        Finally
            ' Restores the global proxy, so this test's setting does not reach later web calls.
            Net.WebRequest.DefaultWebProxy = proxyBefore
            C_SharedData.IniFilePath = iniBefore
        End Try
    End Sub

    <Fact>
    Public Sub F_A_T_KLST_NewThenSave_ThroughTheJoinedButtonEvents_WritesTheRow()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' An existing standard row with ID 1: the new row gets ID 2, and the old row must lose its
        ' standard mark.
        C_Data.ExecuteSQL("INSERT INTO T_KLST (ID, KURZ, LANG, STANDART) VALUES (1, 'A', 'Alt', 1)")
        Try
            Using f As New F_A_T_KLST()
                ' Reads a non-public instance property by name; the form's designer controls are
                ' reached this way.
                Dim m As Func(Of String, Object) = Function(n) GetType(F_A_T_KLST).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                ' Queuing through BeginInvoke from Shown runs the steps after the form is
                ' displayed, inside the loop that Run(False) drives.
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        m("bbiNeu").PerformClick()
                        m("ucnNummer").Value = "12"
                        m("uctKurz").Value = "B"
                        m("uctLang").Value = "Buche"
                        m("uccStandart").ValueChecked = True
                        m("bbiSpeichern").PerformClick()
                        ' If the save button is still enabled, the form is still editing, so
                        ' Cancel ends editing before Close.
                        If m("bbiSpeichern").Enabled Then m("bbiAbbrechen").PerformClick()
                        f.Close()
                    End Sub))
                ' Run(False) returns after the queued steps have closed the form.
                f.Run(False)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try

        Dim t As DataTable = C_Data.Table("SELECT ID, NUMMER, LANG, STANDART FROM T_KLST WHERE KURZ = 'B'")
        Assert.Equal(1, t.Rows.Count)
        ' The ID follows the existing 1, while NUMMER holds the typed 12.
        Assert.Equal(2, CInt(t.Rows(0)("ID")))
        Assert.Equal(12, CInt(t.Rows(0)("NUMMER")))
        Assert.Equal("Buche", t.Rows(0)("LANG").ToString)
        ' The new standard row takes the mark from the old one.
        Assert.Equal(0, CInt(C_Data.Table("SELECT STANDART FROM T_KLST WHERE ID = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_A_T_BEITRAGTYP_NewStandardTypeSaved_TheOldStandardTypeLosesTheMark()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' The old standard type with ID 1, so the new type saved below gets ID 2.
        C_Data.ExecuteSQL("INSERT INTO T_BEITRAGTYP (ID, NUMMER, KURZ, LANG, STANDART) VALUES (1, '1', 'FL', 'Flaechenbeitrag', 1)")
        Try
            Using f As New F_A_T_BEITRAGTYP()
                Dim m As Func(Of String, Object) = Function(n) GetType(F_A_T_BEITRAGTYP).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        m("bbiNeu").PerformClick()
                        m("ucnNummer").Value = "2"
                        m("uctKurz").Value = "FX"
                        m("uctLang").Value = "Festbeitrag"
                        m("uccStandart").ValueChecked = True
                        m("bbiSpeichern").PerformClick()
                        If m("bbiSpeichern").Enabled Then m("bbiAbbrechen").PerformClick()
                        f.Close()
                    End Sub))
                f.Run(False)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try

        ' No message may have been logged. If one was, its text becomes the failure message.
        Assert.False(File.Exists(log), If(File.Exists(log), File.ReadAllText(log), ""))
        ' The new type is the only standard one.
        Assert.Equal({"1 0", "2 1"}, C_Data.Table("SELECT ID, STANDART FROM T_BEITRAGTYP ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & If(CBool(r(1)), 1, 0)).ToArray())
    End Sub

    <Fact>
    Public Sub C_WebApiNG_ValidationServiceUnreachable_TheFileValidationShowsTheNetworkError()
        Dim xml As String = Path.Combine(_dir, "rechnung.xml")
        ' The file content does not matter here, because the service cannot be reached.
        File.WriteAllText(xml, "<Invoice/>")
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' The validation does not throw when the service is down; the error appears as a logged
        ' message containing "Network error".
        Try
            ' Nothing serves the validation's address on this machine.
            C_WebApiNG.validateXrechnungFile(xml)
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
        Assert.Contains("Network error", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub C_WebApiNG_ValidationServiceUnreachable_TheXmlValidationShowsItsError()
        Dim xml As String = Path.Combine(_dir, "rechnung.xml")
        File.WriteAllText(xml, "<Invoice/>")
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' validateXrech reports the same unreachable service under its own text, "Error Xrech".
        Try
            ' Nothing serves the validation's address on this machine.
            C_WebApiNG.validateXrech(xml, "", "XRechnung")
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
        Assert.Contains("Error Xrech", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub F_A_T_KLR_ZAHLART_FromTheNavigation_NewThenSave_InTheGenericEditor_WritesTheRow()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' The existing row has ID 4, so the saved row is expected to get ID 5.
        C_Data.ExecuteSQL("INSERT INTO T_KLR_ZAHLART (ID, KURZ, LANG) VALUES (4, 'BAR', 'Bar')")
        ' The caption comes from the navigation's table lists, which JaldeRio reads over its own connection.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        Dim caption As String = Nothing
        Try
            Using f As New F_A_T_KLR_ZAHLART()
                ' The controls are declared on the generic base F_A_T_TableUni, so the lookup uses
                ' that type rather than the concrete form.
                Dim m As Func(Of String, Object) = Function(n) GetType(F_A_T_TableUni).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        ' Captures the caption while the form is shown, after it has been set from
                        ' the navigation lists.
                        caption = f.Text
                        m("bbiNeu").PerformClick()
                        m("uctTabelleKurz").Value = "UEB"
                        m("uctTabelleLang").Value = "Ueberweisung"
                        m("bbiSpeichern").PerformClick()
                        If m("bbiSpeichern").Enabled Then m("bbiAbbrechen").PerformClick()
                        f.Close()
                    End Sub))
                f.Run(False)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try

        Dim t As DataTable = C_Data.Table("SELECT ID, LANG FROM T_KLR_ZAHLART WHERE KURZ = 'UEB'")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(5, CInt(t.Rows(0)("ID")))
        Assert.Equal("Ueberweisung", t.Rows(0)("LANG").ToString)
        ' The caption must equal what TableCaption gives for the table.
        Assert.Equal(F_A_MasterTable.TableCaption("T_KLR_ZAHLART"), caption)
    End Sub

    <Fact>
    Public Sub F_A_T_GEMARKUNG_NewThenSave_ThroughTheFormsItems_WritesTheDistrict()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' The form's map names the entry assembly, which ZenroRaTests gives the runner's domain.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        ' User and ACL are shared statics, so they are saved here and restored in Finally.
        Dim userBefore As Integer = C_SharedData.ID_User, aclBefore As Integer = C_SharedData.ID_ACL
        ' With ACL 1 the new district is owned by unit 1, checked below as ID_ACL_ORG 1 with short
        ' name ZENTRALE.
        C_SharedData.ID_User = 1
        C_SharedData.ID_ACL = 1
        Dim shown As DataRow = Nothing
        Try
            Using f As New F_A_T_GEMARKUNG()
                Dim m As Func(Of String, Object) = Function(n) GetType(F_A_T_GEMARKUNG).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        m("bbiNeu").PerformClick()
                        m("uctGemarkung").Value = "Eichwald"
                        m("uctGemarkungKnzhl").Value = "1234"
                        m("ucnFlur").Value = "3"
                        ' The area is typed with a decimal point and must be stored as 1.5.
                        m("ucnHektar").Value = "1.5"
                        m("bbiSpeichern").PerformClick()
                        ' The grid is reloaded through wfp_T_GEMARKUNG_SEL and focuses the saved row.
                        shown = m("gvGemarkung").GetFocusedDataRow()
                        ' Cancel ends any editing that is still open before Close.
                        If m("bbiSpeichern").Enabled Then m("bbiAbbrechen").PerformClick()
                        f.Close()
                    End Sub))
                f.Run(False)
            End Using
        Finally
            C_SharedData.ID_User = userBefore
            C_SharedData.ID_ACL = aclBefore
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try

        Dim t As DataTable = C_Data.Table("SELECT ID, FLUR, HEKTAR, ID_ACL_ORG FROM T_GEMARKUNG WHERE GEMARKUNG = 'Eichwald'")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(3, CInt(t.Rows(0)("FLUR")))
        Assert.Equal(1.5D, CDec(t.Rows(0)("HEKTAR")))
        Assert.Equal(1, CInt(t.Rows(0)("ID_ACL_ORG")))
        Assert.Equal("Eichwald", shown("GEMARKUNG").ToString)
        ' The focused grid row carries the owning unit's short name, joined in by the reload.
        Assert.Equal("ZENTRALE", shown("ACL_ORG_KURZ").ToString)
    End Sub

    <Fact>
    Public Sub BooleanToCheckStateConverter_maps_only_Checked_back_to_True()
        ' DefValue is the shared converter instance.
        Dim conv = BooleanToCheckStateConverter.DefValue
        Assert.Equal(Windows.Forms.CheckState.Checked, conv.Convert(True))
        Assert.Equal(Windows.Forms.CheckState.Unchecked, conv.Convert(False))
        ' Only Checked converts back to True; Indeterminate gives False, like Unchecked.
        Assert.False(conv.ConvertBack(Windows.Forms.CheckState.Indeterminate))
        Assert.True(conv.ConvertBack(Windows.Forms.CheckState.Checked))
    End Sub

    <Fact>
    Public Sub ucAdrVerticalGrid_keeps_marked_columns_and_focuses_the_given_id()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        ' Only NAME carries the Visible mark, so INTERN is dropped and ID is kept.
        dt.Columns.Add("NAME", GetType(String)).ExtendedProperties.Add("Visible", True)
        dt.Columns.Add("INTERN", GetType(String))
        dt.Rows.Add(7, "A", "x")
        dt.Rows.Add(42, "B", "y")
        Dim host As New DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer With {
            .Document = New DevExpress.XtraBars.Docking2010.Views.Widget.Document()}
        Dim uc As New ucAdrVerticalGrid(dt)
        host.Controls.Add(uc)
        ' Columns without a "Visible" mark (but ID) are dropped from the caller's table.
        Assert.False(dt.Columns.Contains("INTERN"))
        ' With no id given, the first row (ID 7) has the focus; RefreshData with 42 moves the
        ' focus to the second row.
        Assert.Equal(7, uc.getFocusedID())
        uc.RefreshData(dt, 42)
        Assert.Equal(42, uc.getFocusedID())
    End Sub

    <Fact>
    Public Sub ucAdr1_new_address_saved_then_changed_through_its_own_save()
        ' The address tab as F_Adresse drives it: ActionEdit(True) fills the defaults, ActionSave inserts, then updates.
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' The only nation, marked as standard, so ActionEdit(True) takes it as the default. It
        ' gets ID 1, which is asserted after the save.
        C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        Dim userBefore As Integer = C_SharedData.ID_User, aclBefore As Integer = C_SharedData.ID_ACL
        C_SharedData.ID_User = 1
        C_SharedData.ID_ACL = 1
        Try
            Using uc As New ucAdr1(New C_AdrFormParameter(0))
                ' Run loads the control before ActionEdit(True) starts a new record with its
                ' defaults.
                uc.Run()
                Assert.True(uc.ActionEdit(True))
                Dim nummer As String = "4711"
                Field(uc, "ucnNummer").Value = nummer
                Field(uc, "uctName").Value = "Fichte"
                Field(uc, "uctVorName").Value = "Anna"
                Field(uc, "uctKurzbezeichnung").Value = "FI"
                ' ActionSave returns the address id, which is positive after the insert; on
                ' failure the logged message is shown.
                Dim id As Integer = uc.ActionSave()
                Assert.True(id > 0, If(File.Exists(log), File.ReadAllText(log), ""))
                ' The caption ends with name, first name, then number and short name in
                ' parentheses.
                Assert.EndsWith(": Fichte Anna (" & nummer & " - FI)", C_Adr.getFormCaption(id))
                Field(uc, "uctName").Value = "Tanne"
                ' A second save on the same control updates the row and returns the same id.
                Assert.Equal(id, uc.ActionSave())
                Assert.EndsWith(": Tanne Anna (" & nummer & " - FI)", C_Adr.getFormCaption(id))
                ' The default nation that ActionEdit(True) chose is saved with it.
                Assert.Equal(1, CInt(C_Data.Table("SELECT COUNT(*) FROM ADR WHERE ID_T_NATIONEN = 1").Rows(0)(0)))
                ' The address list's delete: asked, locked, deleted.
                Assert.True(C_Delete.ADR(Nothing, CStr(id)), If(File.Exists(log), File.ReadAllText(log), ""))
                ' After the delete no owning unit is found for the id, so the result is 0.
                Assert.Equal(0, C_Adr.getAclOrg_ID(id))
            End Using
        Finally
            C_SharedData.ID_User = userBefore
            C_SharedData.ID_ACL = aclBefore
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Like the m lambdas, but works on any object and finds public as well as non-public
    ''' properties.
    ''' </summary>
    Private Shared Function Field(o As Object, name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(o)
    End Function

    <Fact>
    Public Sub Address_number_uniqueness_and_the_delete_refused_for_an_address_with_documents()
        ' Owning unit 2 is stored directly and read back through getAclOrg_ID.
        C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME, VORNAME, KURZBEZEICHNUNG, ID_ACL_ORG) VALUES ('4711', 'Fichte', 'Anna', 'AF', 2)")
        Dim id As Integer = CInt(C_Data.Table("SELECT ID FROM ADR WHERE NUMMER = '4711'").Rows(0)(0))
        Assert.Equal(2, C_Adr.getAclOrg_ID(id))
        ' True when another address has the number: the address itself is not counted, a new one (ID 0) finds it.
        Assert.False(C_Adr.CheckUniqueAdrNummer(id))
        ' Id 0 with the number asks as a new address would, so the existing 4711 counts as a
        ' clash.
        Assert.True(C_Adr.CheckUniqueAdrNummer(0, 0, "4711"))

        ' The address list's delete path refuses an address that still has documents.
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        Try
            ' A document row that refers to the address makes the delete path refuse it.
            C_Data.ExecuteSQL("INSERT INTO WFP32_DOKUMENTE (ID_ADR) VALUES (@ID)", {C_Data.ParBindInt32("ID", id)})
            Assert.False(C_Delete.ADR(Nothing, CStr(id)))
            ' The refusal is logged with code FE-AD-29.
            Assert.Contains("FE-AD-29", File.ReadAllText(log))
            ' Documents are removed before the address row is deleted directly below.
            C_Data.ExecuteSQL("DELETE FROM WFP32_DOKUMENTE")
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
        C_Data.ExecuteSQL("DELETE FROM ADR WHERE ID = " & id)
        Assert.Equal(0, C_Adr.getAclOrg_ID(id))
        ' With the row gone, no other address has 4711, so the check returns False.
        Assert.False(C_Adr.CheckUniqueAdrNummer(0, 0, "4711"))
    End Sub

    <Fact>
    Public Sub F_A_TSP_JALVEVIA_HA_HS_ME_EditThenSave_MergesTheGridIntoTheTable()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        ' Two rows that get IDs 1 and 2 in the fresh table.
        C_Data.ExecuteSQL("INSERT INTO TSP_IMP_JALVEVIA_HA_HS_ME (ORDNUNG, HA, HS, ID_T_HOLZART) VALUES (1, 'FI', 'L', 1)")
        C_Data.ExecuteSQL("INSERT INTO TSP_IMP_JALVEVIA_HA_HS_ME (ORDNUNG, HA, HS, ID_T_HOLZART) VALUES (2, 'KI', 'L', 2)")
        Try
            Using f As New F_A_TSP_JALVEVIA_HA_HS_ME()
                Dim m As Func(Of String, Object) = Function(n) GetType(F_A_TSP_JALVEVIA_HA_HS_ME).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        ' Edit mode is entered before the grid's table is changed.
                        m("bbiBearbeiten").PerformClick()
                        ' One row changed, one taken out, one added: the save's MERGE updates, deletes and inserts.
                        Dim dt As DataTable = m("gcHAHSME").DataSource
                        dt.Rows(0)("HA") = "TA"
                        dt.Rows.RemoveAt(1)
                        ' After the removal the new row sits at index 1, which the next lines
                        ' fill.
                        dt.Rows.Add(dt.NewRow())
                        dt.Rows(1)("HA") = "BU"
                        dt.Rows(1)("ID_T_HOLZART") = 3
                        m("bbiSpeichern").PerformClick()
                        If m("bbiSpeichern").Enabled Then m("bbiAbbrechen").PerformClick()
                        f.Close()
                    End Sub))
                f.Run(False)
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try

        ' Row 1 keeps its ID, with HA changed and HS kept; ID 2 is gone. The added row gets ID 3
        ' because a SQL Server identity does not reuse 2.
        Dim t As DataTable = C_Data.Table("SELECT ID, HA, HS FROM TSP_IMP_JALVEVIA_HA_HS_ME ORDER BY ID")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("1 TA L", $"{t.Rows(0)("ID")} {t.Rows(0)("HA")} {t.Rows(0)("HS")}")
        Assert.Equal("3 BU", $"{t.Rows(1)("ID")} {t.Rows(1)("HA")}")
    End Sub

    <Fact>
    Public Sub SyncADR_Zert_ImportsTheCertificatesThatReferToTheAddress()
        ' Creates the delete log table and adds the import time column before the sync runs.
        C_Data.ExecuteSQL("CREATE TABLE ADR_LOSCHEN_LOG (ID INT IDENTITY(1,1) NOT NULL PRIMARY KEY, TABLE_NAME NVARCHAR(50) NULL, GUID NVARCHAR(50) NULL, DATUM DATETIME NULL)")
        C_Data.ExecuteSQL("ALTER TABLE ADR_ZERT ADD LAST_ADR_IMP DATETIME NULL")
        ' The address GUID a-1 is the value that the certificate's ADR_GUID refers to in the XML.
        C_Data.ExecuteSQL("INSERT INTO ADR (NAME, GUID) VALUES ('Tann', 'a-1')")
        ' The type row has no GUID, only the short name PEFC that the XML also carries.
        C_Data.ExecuteSQL("INSERT INTO T_ZERT_ART (KURZ, LANG, UNZULASSIG) VALUES ('PEFC', 'PEFC', 0)")
        Dim doc = XDocument.Parse("<ADRESSES><DATA><ADR><GUID>a-1</GUID><ADR_ZERT><GUID>z-1</GUID><ADR_GUID>a-1</ADR_GUID>" &
            "<DATUM_ANDERUNG>05.03.2024 14:07:09</DATUM_ANDERUNG><DATUM>05.03.2024 14:07:09</DATUM><T_ZERT_ARTKURZ>PEFC</T_ZERT_ARTKURZ>" &
            "<T_ZERT_ARTGUID>t-1</T_ZERT_ARTGUID><NUMMER>Z-77</NUMMER><DAT_VON>01.01.2024</DAT_VON><DAT_BIS></DAT_BIS>" &
            "<ID_USERS></ID_USERS><ID_USERS_ANDERUNG></ID_USERS_ANDERUNG></ADR_ZERT></ADR></DATA><DATA_BINARY/></ADRESSES>")
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The XML dates are written as day.month.year and are read under de-DE.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            ' The sync returns True and inserts the certificate with number Z-77, read back by its
            ' GUID below.
            Assert.True(New C_SyncADR().SyncTableADR_Zert(doc, "a-1", "", "", New C_LogImpExp))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal("Z-77", C_Data.Table("SELECT NUMMER FROM ADR_ZERT WHERE GUID = 'z-1'").Rows(0)(0))
    End Sub

    ' A new top-level unit's code: pairs of digits, the first set, the rest "00".
    <Theory>
    <InlineData("03", True)>
    <InlineData("0300000000", True)>
    <InlineData("00", False)>
    <InlineData("0301", False)>
    <InlineData("030", False)>
    <InlineData("030000000000", False)>
    <InlineData("0a", False)>
    Public Sub NewCentralACL_CodeRule(code As String, ok As Boolean)
        ' Per the cases: "03" and "0300000000" pass. "00", "0301", the odd-length "030", the
        ' twelve-digit code and "0a" fail.
        Assert.Equal(ok, F_A_T_ACL_NEW.IsCentralACL(code))
    End Sub

    <Fact>
    Public Sub F_Selection_SelForm_FieldChooser_ListsTheFieldsOfItsNode()
        ' A logical table Brunnen with ID 1, holding one non-system field, Tiefe.
        C_Data.ExecuteSQL("INSERT INTO GEO_TYP_OBJECT_TABLE (TABLE_NAME_LOGIC, TABLE_NAME_PHYSICAL) VALUES (N'Brunnen', N'BRUNNEN')")
        C_Data.ExecuteSQL("INSERT INTO GEO_TYP_OBJECT_FIELD (FIELD_NAME_LOGIC, ID_GEO_TYP_OBJECT_TABLE, IST_SYSTEM) VALUES (N'Tiefe', 1, 0)")
        ' The node FREIOBJEKTE_BRUNNEN leads to that table, so the chooser lists its single field.
        Using f As New F_Selection_SelForm("FieldChooser", "", "", "", "FREIOBJEKTE_BRUNNEN")
            f.Show()
            ' Controls.Find with True also searches nested controls for the list view.
            Dim lv = CType(f.Controls.Find("lvSelection", True)(0), Windows.Forms.ListView)
            Assert.Equal("Tiefe", String.Join("|", lv.Items.Cast(Of Windows.Forms.ListViewItem)().Select(Function(i) i.Text)))
        End Using
    End Sub

End Class
