' UI tests for the forest management plan form and the care measures' form, opened through the
' main tree view's Neu, Bearbeiten and Loschen handlers on rows inserted beforehand. The harness
' matches the EUDR tests: M and Click reach private members by reflection, WhenShown waits for a
' form on a timer, and InForm runs a message loop for forms shown without waiting. Refusals are
' read from the collected message codes, and results from the rows left in the database. A second
' class, FbwJobsMainWindowTests, runs the main window with a local web API object whose address
' goes into the options. It submits an EUDR statement through the EUDR node, then checks the JSON
' the API received and the UUID, reference number and imported product written back.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Forest planning: the forest management plan, opened as the main window opens it, on rows the tests make, on a
''' fresh stand-in database.
''' </summary>
Public Class FbwJobsTests
    Inherits FreshDatabaseTest

    ''' <summary>
    ''' Captured before the constructor replaces it, so Dispose can write it back.
    ''' </summary>
    Private ReadOnly _iniBefore As String = LanviVo.C_SharedData.IniFilePath

    Public Sub New()
        MyBase.New("fbw-jobs-")
        ' Runs ZenroRaTests' shared constructor before any form here opens.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        ' The connection, German texts, user and ACL 1 and an empty XML settings file are all in
        ' place before any form opens; the file is opened with C_XML right after it is written.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        LanviVo.C_SharedData.IniFilePath = Path.Combine(_dir, "ObneZo_ini.xml")
        File.WriteAllText(LanviVo.C_SharedData.IniFilePath, "<?xml version=""1.0"" encoding=""utf-8""?><configuration><appSettings></appSettings></configuration>")
        CyvaTra.C_XML.IniXmlConfigOpen(LanviVo.C_SharedData.IniFilePath)
    End Sub

    Public Overrides Sub Dispose()
        ' Restored before the base class's own Dispose.
        LanviVo.C_SharedData.IniFilePath = _iniBefore
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A property first, then a field of that name, public or not; a name that is neither throws,
    ''' since GetField returns Nothing.
    ''' </summary>
    Private Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType(), fl = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = ty.GetProperty(n, fl)
        Return If(p IsNot Nothing, p.GetValue(o), ty.GetField(n, fl).GetValue(o))
    End Function

    Private Shared Sub Click(o As Object, n As String)
        ' Only BarItem members can be clicked this way.
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    Private Shared Sub Sql(ParamArray s() As String)
        ' Each statement is its own ExecuteSQL call, run in order, so later rows can refer to the
        ' ids of earlier ones.
        For Each x In s
            DorlaVex.C_Data.ExecuteSQL(x)
        Next
    End Sub

    ''' <summary>Once a form of type T shows (opened by what runs next), pSteps runs on it and it is closed; the function returned
    ''' gives what failed. pEndLoop: the loop that shows it is the test's own (a form the program shows without waiting).</summary>
    Private Function WhenShown(Of T As Form)(pSteps As Action(Of T), Optional pEndLoop As Func(Of Boolean) = Nothing) As Func(Of Exception)
        Dim failure As Exception = Nothing
        ' Ticks every 100 ms on the UI thread, and only while some message loop runs.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(o) o.Visible)
                                   ' The first visible form of type T is taken; an invisible one
                                   ' is passed over until it shows.
                                   If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                   timer.Stop()
                                   ' Running the steps inside Try keeps an assertion failure from
                                   ' escaping into the message loop; it is handed back through the
                                   ' returned function instead.
                                   Try
                                       pSteps(f)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   Try
                                       f.Close()
                                   Catch ex As Exception
                                       If failure Is Nothing Then failure = ex
                                   End Try
                                   ' If Close leaves the form visible, Dispose removes it so that
                                   ' no loop waits on it.
                                   If f.Visible Then f.Dispose()
                                   ' Ends the Application.Run in InForm once the opener has
                                   ' returned.
                                   If pEndLoop IsNot Nothing AndAlso pEndLoop() Then Application.ExitThread()
                               End Sub
        timer.Start()
        ' Disposes the timer and returns the failure, which is Nothing when both the steps and
        ' Close succeeded.
        Return Function()
                   timer.Dispose()
                   Return failure
               End Function
    End Function

    ''' <summary>pOpen opens a form of type T (as the main window does); pSteps runs on it once it is shown, then it is closed.</summary>
    Private Sub InForm(Of T As Form)(pOpen As Action, pSteps As Action(Of T))
        Dim returned As Boolean
        ' returned stays False during pOpen, so a modally shown form is worked within that call; a
        ' form still open afterwards gets its own loop, which the watcher ends.
        Dim failed = WhenShown(pSteps, Function() returned)
        Try
            pOpen()
        Catch ex As Exception
            ' On an opening error the watcher is stopped before the error is rethrown with the
            ' messages.
            failed()
            Throw New Exception("opening; messages: " & Messages(), ex)
        End Try
        returned = True
        ' No loop starts if the form was already closed inside pOpen.
        If Application.OpenForms.OfType(Of T)().Any() Then Application.Run()
        Dim failure = failed()
        ' An exception from the steps or from closing fails the test, with the collected messages
        ' attached.
        If failure IsNot Nothing Then Throw New Exception("in the form; messages: " & Messages(), failure)
    End Sub

    ''' <summary>A plan of the owner Waldbauer for 2026 describing his stand 12a (4.5 ha, spruce), opened with the plans' node's
    ''' Bearbeiten (c_mdiRun.RunF_FBW_Betriebswerk).</summary>
    Private Sub InPlan(pSteps As Action(Of Global.ObneZo.F_FBW_Betriebswerk))
        ' Every row gets id 1: the owner's address, the year row, species FI, the plan head for
        ' that owner and year, stand 12a of that owner, and the stand's description and species
        ' rows, which tie plan and stand together.
        Sql("INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG) VALUES (N'WALDBAUER', N'701', N'Waldbauer', 0)",
            "INSERT INTO T_FWJ (KURZ) VALUES (N'2026')", "INSERT INTO T_HOLZART (KURZ) VALUES (N'FI')",
            "INSERT INTO FBW_KOPF (ID_ADR_WALDBESITZER, ID_T_FWJ) VALUES (1, 1)",
            "INSERT INTO T_QUASATOR (KURZ, WO1, WO_KURZ, WO_LANG, ID_ADR_WB) VALUES (N'12a', N'Nordwald', N'12a', N'Abt. 12a', 1)",
            "INSERT INTO FBW_BESTANDESBESCHREIBUNG (ID_FBW_KOPF, ID_T_QUASATOR, HEKTAR, BESTANDSFORM) VALUES (1, 1, 4.5, N'Reinbestand')",
            "INSERT INTO FBW_BAUMARTENBESCHREIBUNG (ID_FBW_KOPF, ID_T_QUASATOR, ID_T_HOLZART, ALTER_JAHRE, FLAECHE, VORRAT) VALUES (1, 1, 1, 60, 4.5, 900)")
        ' Bearbeiten on FBW_BETRIEB with id 1 opens the plan just inserted.
        InForm(Of Global.ObneZo.F_FBW_Betriebswerk)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "FBW_BETRIEB", 1, False), pSteps)
    End Sub

    <Fact>
    Public Sub F_FBW_Betriebswerk_StandShown_MapImageSaved_Listed_ThenRenamed()
        InPlan(Sub(f)
                   ' The stand's node in the plan's stand tree focused: its description and species fill the form.
                   Dim tl = CType(M(f, "tlQuasator"), DevExpress.XtraTreeList.TreeList)
                   ' The node whose Tag is a MyList with ID 1 is the stand row; focusing it loads
                   ' the stand's fields and the species grid asserted below.
                   tl.SetFocusedNode(tl.FindNodes(Function(x) x.Tag IsNot Nothing AndAlso CType(x.Tag, CalbeTra.MyList).ID = 1).First())
                   Assert.Equal("12a", M(f, "uchQuasator").Value)
                   Assert.Equal(4.5D, CDec(M(f, "ucnHektar").Value))
                   Assert.Equal("FI", M(f, "gvBaumart").GetRowCellValue(0, "HOLZART").ToString)
                   ' Saving a map image enables bbiMapImage, which opens the list of images.
                   Click(f, "bbiMapImageSave")
                   Assert.True(CType(M(f, "bbiMapImage"), DevExpress.XtraBars.BarItem).Enabled)
                   ' The stand's map images listed; the saved one renamed.
                   Dim failed = WhenShown(Of Global.ObneZo.F_FBW_BetriebswerkMapImg)(
                       Sub(i)
                           ' The list must hold exactly the one saved image, and a name is typed
                           ' into its row 0.
                           Dim gv = M(i, "gvMapImg")
                           Assert.Equal(1, gv.RowCount)
                           LogistikJobsTests.TypeInCell(gv, 0, "NAME", "Nordhang")
                       End Sub)
                   Click(f, "bbiMapImage")
                   ' failed() is called only after the click returns, by which time the list form
                   ' must have been handled.
                   If failed() IsNot Nothing Then Throw failed()
               End Sub)
        ' Only rows holding an image count; plan 1, stand 1, user 1 and the typed name are
        ' expected.
        Dim k = DorlaVex.C_Data.Table("SELECT ID_FBW_KOPF, ID_T_QUASATOR, ID_USERS, NAME FROM FBW_KOPF_KARTE WHERE KARTE IS NOT NULL")
        Assert.True(1 = k.Rows.Count, Messages())
        Assert.Equal("1|1|1|Nordhang", String.Join("|", k.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_FBW_Betriebswerk_StandsSheetPrinted_IsKeptWithTheStand()
        ' The shared temp path is pointed into the test's own folder and ends in a separator.
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        InPlan(Sub(f)
                   Dim tl = CType(M(f, "tlQuasator"), DevExpress.XtraTreeList.TreeList)
                   tl.SetFocusedNode(tl.FindNodes(Function(x) x.Tag IsNot Nothing AndAlso CType(x.Tag, CalbeTra.MyList).ID = 1).First())
                   ' Asked whether to print anew (Yes); the merged sheets are shown.
                   Dim failed = WhenShown(Of CalneRio.F_ViewerPdf)(Sub(v) Exit Sub)
                   ' The viewer's steps do nothing, so it is simply closed once it shows.
                   Click(f, "bbiDruck")
                   If failed() IsNot Nothing Then Throw failed()
               End Sub)
        ' One document row for stand 1 is expected, with a file and a change date, created and
        ' changed by user 1.
        Dim d = DorlaVex.C_Data.Table("SELECT ID_T_QUASATOR, ID_USERS, ID_USERS_ANDERUNG FROM T_QUASATOR_DOKUMENTE WHERE DOKUMENT_FILE IS NOT NULL AND DATUM_ANDERUNG IS NOT NULL")
        Assert.True(1 = d.Rows.Count, Messages())
        Assert.Equal("1|1|1", String.Join("|", d.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_FBW_Betriebswerk_MapImageWithoutAStand_IsRefused()
        ' No stand is focused when the image is saved.
        InPlan(Sub(f) Click(f, "bbiMapImageSave"))
        Assert.Contains("FE-MP-04", Messages())
        ' The refusal leaves no image row behind.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM FBW_KOPF_KARTE").Rows.Count)
    End Sub

    ''' <summary>The care measures' node's Neu (c_mdiRun.RunF_OBRINO_Massnahme of OBRINO_PFLEGE, id 0) on the header page.</summary>
    Private Sub InNewCareMeasure(pSteps As Action(Of Global.ObneZo.F_OBRINO_Massnahme))
        ' A measure type marked only as care, with id 1.
        Sql("INSERT INTO T_OBRINO_MASSNAHMEN (KURZ, LANG, IST_HOLZEINSCHLAG, IST_PFLEGE, IST_PFLANZUNG, IST_KAEFER, IST_SONSTIGES) VALUES (N'JP', N'Jungbestandspflege', 0, 1, 0, 0, 0)")
        ' Id 0 asks the node for a new measure.
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Neu(Nothing, "OBRINO_PFLEGE", 0), pSteps)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_New_Saved_ThenChanged()
        InNewCareMeasure(Sub(f)
                             ' Only a remark is entered before saving, with no name yet.
                             M(f, "ucrBemerkung").Value = "Kultur freischneiden"
                             Click(f, "bbiSpeichern")
                         End Sub)
        ' The saved measure opened again with the node's Bearbeiten, its header read back, and renamed.
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_PFLEGE", 1, False),
                                                  Sub(f)
                                                      ' The remark read back shows that the measure
                                                      ' reopened with id 1 is the one just saved.
                                                      Assert.Equal("Kultur freischneiden", M(f, "ucrBemerkung").Value)
                                                      Click(f, "bbiBearbeiten")
                                                      M(f, "uctName").Value = "PF-Nord"
                                                      Click(f, "bbiSpeichern")
                                                  End Sub)
        ' One head row is expected: the name given on reopening, type 1, the remark from the first
        ' save, and user 1 from the shared settings.
        Dim k = DorlaVex.C_Data.Table("SELECT NAME, ID_T_OBRINO_MASSNAHMEN, BEMERKUNG, ID_USERS FROM OBRINO_KOPF")
        Assert.True(1 = k.Rows.Count, Messages())
        Assert.Equal("PF-Nord|1|Kultur freischneiden|1", String.Join("|", k.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_EndBeforeBegin_IsRefused()
        InNewCareMeasure(Sub(f)
                             ' The end date is one day before the begin date.
                             M(f, "ucdDatumBegin").Value = New Date(2026, 5, 2)
                             M(f, "ucdDatumEnd").Value = New Date(2026, 5, 1)
                             Click(f, "bbiSpeichern")
                             Assert.Contains("FE-GL-43", Messages())
                             Click(f, "bbiAbbrechen")
                         End Sub)
        ' The refused measure writes no head row.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM OBRINO_KOPF").Rows.Count)
    End Sub

    <Fact>
    Public Sub F_OBRINO_Massnahme_MapImageSaved_Listed_ThenRenamed()
        InNewCareMeasure(Sub(f)
                             ' Before the measure is saved there is nothing to keep an image for.
                             Click(f, "bbiMapImageSave")
                             ' Saving an image before the first save is refused with its message
                             ' code; saving the measure afterwards gives it id 1.
                             Assert.Contains("FE-GL-01", Messages())
                             Click(f, "bbiSpeichern")
                         End Sub)
        InForm(Of Global.ObneZo.F_OBRINO_Massnahme)(Sub() Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(Nothing, "OBRINO_PFLEGE", 1, False),
                                                  Sub(f)
                                                      ' After reopening, the image can be saved and the
                                                      ' list opened.
                                                      Click(f, "bbiMapImageSave")
                                                      Assert.True(CType(M(f, "bbiMapImage"), DevExpress.XtraBars.BarItem).Enabled)
                                                      Dim failed = WhenShown(Of Global.ObneZo.F_OBRINO_MassnahmeMapImg)(
                                                          Sub(i)
                                                              Dim gv = M(i, "gvMapImg")
                                                              Assert.Equal(1, gv.RowCount)
                                                              LogistikJobsTests.TypeInCell(gv, 0, "NAME", "Kultur")
                                                          End Sub)
                                                      Click(f, "bbiMapImage")
                                                      If failed() IsNot Nothing Then Throw failed()
                                                  End Sub)
        ' One image row is expected for measure 1 by user 1, carrying the name typed in the list.
        Dim k = DorlaVex.C_Data.Table("SELECT ID_OBRINO_KOPF, ID_USERS, NAME FROM OBRINO_KOPF_KARTE WHERE KARTE IS NOT NULL")
        Assert.True(1 = k.Rows.Count, Messages())
        Assert.Equal("1|1|Kultur", String.Join("|", k.Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub OBRINO_MeasureDeletedWithItsNodesLoeschen()
        ' This head row has no measure type.
        Sql("INSERT INTO OBRINO_KOPF (NAME, ID_ACL, ID_ACL_ORG, DATUM) VALUES (N'PF-Nord', 1, 1, GETDATE())")
        ' The id is passed as text, and the call returns whether it deleted the measure.
        Dim ok = Global.ObneZo.C_Main_TreeView.tsb_Loschen(Nothing, "OBRINO_PFLEGE", "1")
        Dim shown = Messages()
        Assert.True(ok, shown)
        Assert.Contains("SI-GL-02", shown)
        ' The row is still there afterwards, with DATUM_GELOESCHT set instead of the row being
        ' removed.
        Assert.False(IsDBNull(DorlaVex.C_Data.Table("SELECT DATUM_GELOESCHT FROM OBRINO_KOPF").Rows(0)(0)))
    End Sub

End Class

''' <summary>Forest planning in the main window (behind the licence check): the care measures' node lists a measure; EUDR
''' statements of the EUDR node submitted to the program's web API, here its stand-in (stubs/ObneZoWebApi) at the address
''' of the option OBNEZO_WEBAPI_URL.</summary>
Public Class FbwJobsMainWindowTests
    Inherits MainWindowTest

    ''' <summary>
    ''' Created together with the test class; its Url goes into the options in EudrStatement, and
    ''' its Passwords and Statements record what it received.
    ''' </summary>
    Private ReadOnly _api As New ObneZoWebApi.WebApi()

    Public Sub New()
        MyBase.New("fbw-jobs-main-")
    End Sub

    Public Overrides Sub Dispose()
        ' The API object is disposed before the base class.
        _api.Dispose()
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub OBRINO_TheCareMeasuresNode_ListsASavedMeasure()
        ' A care type and one measure head for the node to list.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_OBRINO_MASSNAHMEN (KURZ, LANG, IST_HOLZEINSCHLAG, IST_PFLEGE, IST_PFLANZUNG, IST_KAEFER, IST_SONSTIGES) VALUES (N'JP', N'Jungbestandspflege', 0, 1, 0, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OBRINO_KOPF (NAME, ID_T_OBRINO_MASSNAHMEN, ID_ACL, ID_ACL_ORG, DATUM) VALUES (N'PF-Nord', 1, 1, 1, GETDATE())")
        Dim listed As New List(Of String)
        ' The function's returned list reports failures to InMainWindow; a non-empty Messages()
        ' text is reported as one.
        Dim failures = InMainWindow(Function(f)
                                        NetJobsTests.ClickInNode(f, "OBRINO_PFLEGE", "bbiAktualisieren")
                                        ' The main grid view is a non-public property, read by
                                        ' reflection after Aktualisieren has refreshed the node's
                                        ' list.
                                        Dim gv = DirectCast(f.GetType().GetProperty("gvMain", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), DevExpress.XtraGrid.Views.Grid.GridView)
                                        ' DataRowCount counts data rows only, so the NAME of every
                                        ' listed measure is collected.
                                        For i = 0 To gv.DataRowCount - 1
                                            listed.Add(gv.GetRowCellValue(i, "NAME").ToString)
                                        Next
                                        Dim shown = Messages()
                                        Return If(shown = "", New List(Of String), New List(Of String) From {shown})
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        ' The node must list exactly the one measure.
        Assert.Equal({"PF-Nord"}, listed)
    End Sub

    ''' <summary>The web API's settings, an address with its EUDR service account and its statement EUDR-2026-1.</summary>
    Private Sub EudrStatement()
        ' OBNEZO_WEBAPI_URL is set to the local API's address, and the three EUDR options give the
        ' submission its settings.
        LanviVo.C_Optionen.SetText("OBNEZO_WEBAPI_URL", _api.Url)
        LanviVo.C_Optionen.SetText("EUDR_URL", "https://eudr.invalid/tracesnt")
        LanviVo.C_Optionen.SetText("EUDR_CLIENT_ID", "eudr-test")
        LanviVo.C_Optionen.SetText("EUDR_SERVICE_VERSION", "1.4")
        ' All rows get id 1: nation DE, the address with its EUDR account, the statement with DE
        ' as its country of activity, and the link between address and statement; the address's
        ' password is stored in the form PasswordEncryptSet gives.
        For Each s In {"INSERT INTO T_NATIONEN (KURZ_INTER, LANG, KURZ_NATIO) VALUES (N'D', N'Deutschland', N'DE')",
                       "INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG, EUDR_USERNAME, EUDR_PASSWORT) VALUES (N'FBG', N'801', N'FBG Nord', 0, N'fbg-nord', N'" & LanreTo.C_Password.PasswordEncryptSet("geheim") & "')",
                       "INSERT INTO EUDR_KOPF (NAME, ID_T_OPERATOR_TYPE, ID_T_NATIONEN_ACTIVITY, ID_ACL, DATUM) VALUES (N'EUDR-2026-1', 1, 1, 1, GETDATE())",
                       "INSERT INTO ADR_EUDR_KOPF (ID_ADR, ID_EUDR_KOPF) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
    End Sub

    ''' <summary>The EUDR node's item pItem clicked with the node's statements selected.</summary>
    Private Function EudrItem(Optional ByVal pItem As String = "bbiEudrServiceSubmit") As List(Of String)
        ' The function adds no failures, so the list holds only what InMainWindow reports.
        Return InMainWindow(Function(f)
                                NetJobsTests.ClickInNode(f, "EUDR", pItem)
                                Return New List(Of String)
                            End Function)
    End Function

    <Fact>
    Public Sub EUDR_StatementWithItsProductProducerAndPlot_Submitted_KeepsItsUUID_AndIsFetchedBack()
        EudrStatement()
        ' The password the API expects is set as an option.
        LanviVo.C_Optionen.SetText("OBNEZO_WEBAPI_PASSWORD", "api-geheim")
        ' One product of statement 1 with a species detail, one producer in nation 1, and one
        ' point geometry in SRID 4326 linked to that producer.
        For Each s In {"INSERT INTO EUDR_PRODUKT (ID_EUDR_KOPF, NHM_NUMMER, BESCHREIBUNG, MASSE_KG) VALUES (1, N'4403', N'Fichte Stammholz', 25000)",
                       "INSERT INTO EUDR_PRODUKT_DETAIL (ID_EUDR_PRODUKT, NAME, NAME_LATEIN) VALUES (1, N'Fichte', N'Picea abies')",
                       "INSERT INTO EUDR_PRODUKT_PRODUZENT (ID_EUDR_PRODUKT, NAME, ID_T_NATIONEN) VALUES (1, N'Waldbauer', 1)",
                       "INSERT INTO GEO_POSITION (GEO) VALUES (geometry::STGeomFromText('POINT(11.5 48.1)', 4326))",
                       "INSERT INTO EUDR_PRODUKT_PRODUZENT_GEOOBJEKT (ID_EUDR_PRODUZENT, ID_GEO_POSITION) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim failures = EudrItem()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim shown = Messages()
        ' Success is read from the message code; the API must have seen only the configured
        ' password, however many calls it got, and exactly one statement.
        Assert.Contains("IN-G1-20", shown)
        Assert.Equal({"api-geheim"}, _api.Passwords.Distinct())
        Dim kept = _api.Statements.Single()
        ' The request is serialised without indentation, so the fragments below match exactly as
        ' written.
        Dim sent = kept.Request.ToString(Newtonsoft.Json.Formatting.None)
        ' Each fragment checks one database value in the request: the account, the password
        ' decoded from its stored form, the statement name, the product number, the Latin name,
        ' the producer and the country.
        For Each part In {"""Username"":""fbg-nord""", """AuthKey"":""geheim""", """internalReferenceNumber"":""EUDR-2026-1""", """hsHeading"":""4403""",
                          """scientificName"":""Picea abies""", """name"":""Waldbauer""", """countryOfActivity"":""DE"""}
            Assert.Contains(part, sent)
        Next
        ' The point is sent as a non-empty GeoJSON text inside a JSON string.
        Assert.Matches("""geometryGeojson"":""[^""]+""", sent)
        ' The UUID the API assigned must be written into the statement row.
        Assert.Equal(kept.Uuid, DorlaVex.C_Data.Table("SELECT UUID FROM EUDR_KOPF WHERE ID = 1").Rows(0)(0).ToString)
        ' Its identifiers, then the statement by them, fetched back: the reference number kept, its product imported.
        Assert.Empty(EudrItem("bbiEudrServiceGetInfo"))
        Assert.Contains("IN-G1-20", Messages())
        ' GetInfo must have fetched the reference number into REFERENZNUMMER.
        Assert.Equal(kept.ReferenceNumber, DorlaVex.C_Data.Table("SELECT REFERENZNUMMER FROM EUDR_KOPF WHERE ID = 1").Rows(0)(0).ToString)
        Assert.Empty(EudrItem("bbiEudrServiceGetStatment"))
        Assert.Contains("IN-G1-20", Messages())
        ' Fetching the statement imports its product and marks it with DATUM_IMPORT; Single
        ' requires exactly one such row.
        Assert.Equal("4403", DorlaVex.C_Data.Table("SELECT NHM_NUMMER FROM EUDR_PRODUKT WHERE DATUM_IMPORT IS NOT NULL").Rows.Cast(Of DataRow).Single()(0).ToString)
    End Sub

    <Fact>
    Public Sub EUDR_StatementWithoutProducts_IsRefused()
        EudrStatement()
        ' This statement has no products.
        Dim failures = EudrItem()
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        ' The refusal's message code is shown, nothing reaches the API and no UUID is written.
        Assert.Contains("FE-SE-01", Messages())
        Assert.Empty(_api.Statements)
        Assert.True(IsDBNull(DorlaVex.C_Data.Table("SELECT UUID FROM EUDR_KOPF WHERE ID = 1").Rows(0)(0)))
    End Sub

End Class
