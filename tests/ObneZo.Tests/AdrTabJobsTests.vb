' Drives the tabs of one address end to end. Each test seeds rows, opens a tab of address 1 from
' the main window through InTab, works the tab's buttons and editors by their field names, and
' then checks the messages, the grid's rows and the database. InTab controls the window's
' lifetime: it collects the messages a step raises, cancels when possible, and closes the window
' even if the step throws. Each *Saved helper fills one tab's editors for a new row, saves, and
' returns the grid as text, with fields joined by ';' and rows by '|', so a refused save shows up
' as an empty string.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Address tabs as the main window's tab items open them (C_Adr.RunAdrFormTab), behind the licence check as
''' the main window is opened, on a fresh stand-in database.
''' </summary>
Public Class AdrTabJobsTests
    Inherits MainWindowTest

    ''' <summary>
    ''' xUnit creates a new instance for every test, so these rows are inserted before each one. The
    ''' tests assume they are the first rows of their tables: the address takes ID 1, which InTab
    ''' opens and later queries select, and its nation reference 1 points at the nation inserted
    ''' just before.
    ''' </summary>
    Public Sub New()
        MyBase.New("obnezo-adrjobs4-")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1)")
    End Sub

    ''' <summary>The address's tab pTab; pStep on the tab, then the tab closed; what was shown is returned.</summary>
    Private Function InTab(ByVal pTab As String, ByVal pStep As Action(Of Control)) As String
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        ' WithSteps pairs the call that opens the tab with a step
                                        ' run on the XtraForm it shows; the tab's own control is
                                        ' taken as that window's first child control.
                                        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() CalneRio.C_Adr.RunAdrFormTab(m, 1, False, pTab),
                                                                AdrEditOfficeCalendarJobsTests.StepOn(Of DevExpress.XtraEditors.XtraForm)(Sub(w)
                                                                                                                              ' Called once before the step with its result
                                                                                                                              ' dropped, so shown reflects only what the step
                                                                                                                              ' raised.
                                                                                                                              Messages()
                                                                                                                              Try
                                                                                                                                  pStep(w.Controls(0))
                                                                                                                              Finally
                                                                                                                                  ' This sits in the Finally block, so the messages
                                                                                                                                  ' are still collected, the cancel made and the
                                                                                                                                  ' window closed when the step throws.
                                                                                                                                  shown = Messages()
                                                                                                                                  ' Not every tab's control declares bbiAbbrechen, so
                                                                                                                                  ' its presence is checked by reflection before Field
                                                                                                                                  ' is asked for it, and it is clicked only while
                                                                                                                                  ' enabled.
                                                                                                                                  Dim hasCancel = w.Controls(0).GetType().GetProperty("bbiAbbrechen", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing
                                                                                                                                  If hasCancel AndAlso AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(w.Controls(0), "bbiAbbrechen").Enabled Then AdrEditOfficeCalendarJobsTests.Click(w.Controls(0), "bbiAbbrechen")
                                                                                                                                  w.Close()
                                                                                                                              End Try
                                                                                                                          End Sub))
                                        Return New List(Of String)
                                    End Function)
        ' Failures collected by InMainWindow fail the test with their text joined line by line;
        ' the messages are returned only when there are none.
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Return shown
    End Function

    ''' <summary>
    ''' Sets an editor's Value by field name through a late-bound Object, so numeric, lookup and
    ''' text editors all receive a string here.
    ''' </summary>
    Private Shared Sub Value(o As Object, n As String, v As String)
        AdrEditOfficeCalendarJobsTests.Field(Of Object)(o, n).Value = v
    End Sub

    ''' <summary>A new storage place with latitude pLat saved on the storage places tab; what the grid lists after the
    ''' save, and after a delete if pDelete, and the messages are returned.</summary>
    Private Function StoragePlaceSaved(ByVal pLat As String, ByVal pDelete As Boolean, ByRef pShown As String) As String
        ' listed is set inside the step, which runs before InTab returns, so it can be read after
        ' InTab.
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabLager, Sub(uc)
                                                    AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                    Value(uc, "uctLagerName", "Waldlager Nord")
                                                    Value(uc, "uctLagerOrt", "Forstdorf")
                                                    Value(uc, "uchLagerNationen", "D")
                                                    Value(uc, "uctLagerGeoPositionLat", pLat)
                                                    Value(uc, "uctLagerGeoPositionLng", "11.5")
                                                    AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                    Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvLager")
                                                    ' Each row becomes name;place;nation;latitude. The
                                                    ' latitude goes through String.Format with the
                                                    ' invariant culture, so 48.1 is written with a point
                                                    ' whatever the machine's culture, giving Waldlager
                                                    ' Nord;Forstdorf;D;48.1 for one saved row.
                                                    listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "LAGERNAME").ToString & ";" & gv.GetRowCellValue(r, "ORT").ToString & ";" & gv.GetRowCellValue(r, "T_NATIONEN_KURZ").ToString & String.Format(Globalization.CultureInfo.InvariantCulture, ";{0}", gv.GetRowCellValue(r, "LATITUDE"))))
                                                    ' Without a delete, an entry still in edit after a
                                                    ' refused save is cancelled here and the step ends;
                                                    ' InTab then closes the window.
                                                    If Not pDelete Then
                                                        If AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(uc, "bbiAbbrechen").Enabled Then AdrEditOfficeCalendarJobsTests.Click(uc, "bbiAbbrechen")
                                                        Exit Sub
                                                    End If
                                                    ' The delete acts on the grid as the save left it;
                                                    ' the remaining row count is appended after a slash,
                                                    ' so one row saved and then deleted ends in /0.
                                                    AdrEditOfficeCalendarJobsTests.Click(uc, "bbiLoschen")
                                                    listed &= "/" & gv.RowCount
                                                End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub StoragePlacesTab_APlaceSavedListedAndDeleted()
        Dim shown As String = ""
        Assert.Equal("Waldlager Nord;Forstdorf;D;48.1/0", StoragePlaceSaved("48.1", True, shown))
        Assert.Contains("SI-GL-01", shown)
        ' UNION ALL counts the rows of both tables together, so the test passes only if the delete
        ' also removed the geo position stored with the place.
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ADR_LAGERPLATZ UNION ALL SELECT ID FROM GEO_POSITION").Rows.Count)
    End Sub

    <Fact>
    Public Sub StoragePlacesTab_APositionOutOfRange_IsRefused()
        Dim shown As String = ""
        ' Latitude runs from -90 to 90 degrees, so 95 must be refused; only the message and the
        ' empty table are checked, not the grid text.
        StoragePlaceSaved("95", False, shown)
        Assert.Contains("FE-GM-08", shown)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ADR_LAGERPLATZ").Rows.Count)
    End Sub

    ''' <summary>A timber-list mail recipient pMail saved on the mail recipients tab; what the grid lists and the messages.</summary>
    Private Function MailRecipientSaved(ByVal pMail As String, ByRef pShown As String) As String
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabFHPmail, Sub(uc)
                                                      AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                      Value(uc, "uctTechEmail", pMail)
                                                      AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                      ' On this tab the grid is also looked up under the
                                                      ' field name gvLager.
                                                      Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvLager")
                                                      listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "TECH_EMAIL").ToString))
                                                  End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub MailRecipientsTab_ARecipientSavedAndListed()
        Dim shown As String = ""
        ' One recipient saved lists exactly that address and raises no message; a non-empty shown
        ' becomes the failure text.
        Assert.Equal("holz@forst.example", MailRecipientSaved("holz@forst.example", shown))
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub MailRecipientsTab_NoAddress_IsRefused()
        Dim shown As String = ""
        ' An empty address is refused, so nothing is listed and FE-GL-49 appears, the same code
        ' the other tabs give for an empty entry.
        Assert.Equal("", MailRecipientSaved("", shown))
        Assert.Contains("FE-GL-49", shown)
    End Sub

    ''' <summary>A certificate of kind pKind saved on the certificates tab; what the grid lists and the messages.</summary>
    Private Function CertificateSaved(ByVal pKind As String, ByRef pShown As String) As String
        ' The kind is inserted inside the helper, before the tab opens, so PEFC exists in the
        ' table the kind editor refers to; each test calls the helper once.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_ZERT_ART (KURZ, LANG, UNZULASSIG) VALUES (N'PEFC', N'PEFC-zertifiziert', 0)")
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabZert, Sub(uc)
                                                   AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                   Value(uc, "uchZertArt", pKind)
                                                   Value(uc, "uctZertNr", "Z-4711")
                                                   ' The start date is assigned as a DateTime holding
                                                   ' the date part only, not as text.
                                                   AdrEditOfficeCalendarJobsTests.Field(Of Object)(uc, "ucdZertDatumVon").Value = Now.Date
                                                   AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                   Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvZert")
                                                   ' Rows read kind;number, e.g. PEFC;Z-4711 for the
                                                   ' entry saved above.
                                                   listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "T_ZERT_ARTKURZ").ToString & ";" & gv.GetRowCellValue(r, "NUMMER").ToString))
                                               End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub CertificatesTab_ACertificateSavedAndListed()
        Dim shown As String = ""
        Assert.Equal("PEFC;Z-4711", CertificateSaved("PEFC", shown))
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub CertificatesTab_NoKind_IsRefused()
        Dim shown As String = ""
        ' With no kind the save is refused, so the grid stays empty.
        Assert.Equal("", CertificateSaved("", shown))
        Assert.Contains("FE-GL-49", shown)
    End Sub

    ''' <summary>A fee named pName saved on the fees tab; what the grid lists and the messages.</summary>
    Private Function FeeSaved(ByVal pName As String, ByRef pShown As String) As String
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabGebuhren, Sub(uc)
                                                       AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                       Value(uc, "uctGebuhrBezeich", pName)
                                                       Value(uc, "uctGebuhrKennzeich", "VG")
                                                       Value(uc, "ucnGebuhrWert", "12")
                                                       AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                       Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvGebuhren")
                                                       ' The value is converted to Decimal and formatted
                                                       ' with two places in the invariant culture, so the
                                                       ' 12 entered reads 12.00.
                                                       listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "NAME").ToString & ";" & CDec(gv.GetRowCellValue(r, "WERT")).ToString("0.00", Globalization.CultureInfo.InvariantCulture)))
                                                   End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub FeesTab_AFeeSavedAndListed()
        Dim shown As String = ""
        Assert.Equal("Verwaltungsgebühr;12.00", FeeSaved("Verwaltungsgebühr", shown))
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub FeesTab_NoName_IsRefused()
        Dim shown As String = ""
        ' An empty name is refused with FE-GL-49 and nothing is listed.
        Assert.Equal("", FeeSaved("", shown))
        Assert.Contains("FE-GL-49", shown)
    End Sub

    ''' <summary>A forest site of district pWO1 saved on the forest sites tab; what the grid lists and the messages.</summary>
    Private Function ForestSiteSaved(ByVal pWO1 As String, ByRef pShown As String) As String
        ' RunClassConstructor makes the runtime run the Shared constructor of ZenroRaTests if it
        ' has not run yet, and never more than once, so whatever it prepares for the tab's map
        ' exists before the tab opens.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the tab's map
        ' The link below assumes this category takes ID 1 as the table's first row; it ties
        ' address 1 to a category with IST_WALDBESITZER set.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_WALDBESITZER) VALUES (N'WB', N'Waldbesitzer', N'WALDB', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabQuasator, Sub(uc)
                                                       AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                       Value(uc, "uchWOACLOrg", "ZENTRALE")
                                                       Value(uc, "uctWO1", pWO1)
                                                       Value(uc, "uctLang", "Buchenhang")
                                                       AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                       Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvQuasator")
                                                       ' Rows read district;name;ACL_KURZ, e.g.
                                                       ' 12;Buchenhang;ZENTRALE for the entry saved above.
                                                       listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "WO1").ToString & ";" & gv.GetRowCellValue(r, "LANG").ToString & ";" & gv.GetRowCellValue(r, "ACL_KURZ").ToString))
                                                   End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub ForestSitesTab_ASiteSavedAndListed()
        Dim shown As String = ""
        Assert.Equal("12;Buchenhang;ZENTRALE", ForestSiteSaved("12", shown))
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub ForestSitesTab_NoDistrict_IsRefused()
        Dim shown As String = ""
        ' Without a district the save is refused and nothing is listed.
        Assert.Equal("", ForestSiteSaved("", shown))
        Assert.Contains("FE-GL-49", shown)
    End Sub

    ''' <summary>District Waldau with share pShare saved on the cadastral districts tab; what the grid lists and the messages.</summary>
    Private Function DistrictSaved(ByVal pShare As String, ByRef pShown As String) As String
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the tab's map
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG (GEM_KURZ, GEM_LANG, GEMARKUNG) VALUES (N'WAU', N'Waldau', N'Waldau')")
        Dim listed As String = ""
        pShown = InTab(CalneRio.C_Adr.TabGemarkung, Sub(uc)
                                                        AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                        Value(uc, "uchGemarkung", "WAU")
                                                        Value(uc, "ucnGemarkungAnteil", pShare)
                                                        AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                        Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvGemarkung")
                                                        ' The share and the rest are read as the grid's
                                                        ' display text, so they come out formatted as the
                                                        ' grid shows them in the current culture.
                                                        listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "GEMARKUNG").ToString & ";" & gv.GetRowCellDisplayText(r, "ANTEIL_PERCENT") & ";" & gv.GetRowCellDisplayText(r, "ANTEIL_REST")))
                                                    End Sub)
        Return listed
    End Function

    <Fact>
    Public Sub DistrictsTab_ADistrictSavedAndListed()
        Dim shown As String = ""
        ' The share 40 is shown as the fraction 0.4 and the rest as 0.6 (100 − 40 = 60), both
        ' formatted as P2 in the current culture, so the expected text matches whatever percent
        ' format the machine uses.
        Assert.Equal("Waldau;" & 0.4.ToString("P2") & ";" & 0.6.ToString("P2"), DistrictSaved("40", shown)) ' the share and the rest as percent
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub DistrictsTab_AShareOver100_IsRefused()
        Dim shown As String = ""
        ' 150 exceeds 100 percent and is refused with FE-SD-08; nothing is listed.
        Assert.Equal("", DistrictSaved("150", shown))
        Assert.Contains("FE-SD-08", shown)
    End Sub

    <Fact>
    Public Sub DistrictsTab_AnEditedShare_IsSavedOnTheAddressesOwnRow()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the tab's map
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG (GEM_KURZ, GEM_LANG, GEMARKUNG) VALUES (N'WAU', N'Waldau', N'Waldau')")
        ' Inserted first, the other owner's row takes the lower ID, and address 1's row comes
        ' second, so an edit that hit the first row would show up.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_GEMARKUNGEN (ID_ADR_WB, ID_T_GEMARKUNG, ANTEIL) VALUES (2, 1, 30), (1, 1, 40)") ' another owner's share first
        Dim shown = InTab(CalneRio.C_Adr.TabGemarkung, Sub(uc)
                                                           AdrEditOfficeCalendarJobsTests.Click(uc, "bbiBearbeiten")
                                                           Value(uc, "ucnGemarkungAnteil", "50")
                                                           AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                       End Sub)
        Assert.True(shown = "", shown)
        ' Ordered by ID, the other owner's 30 must be untouched, and address 1's 40 must now read
        ' 50.
        Assert.Equal("2;30|1;50", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR_WB, ANTEIL FROM ADR_GEMARKUNGEN ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)) & ";" & CInt(r(1)))))
    End Sub

    <Fact>
    Public Sub DistrictsTab_PrintPreview_ShowsTheDistricts()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the tab's map
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG (GEM_KURZ, GEM_LANG, GEMARKUNG) VALUES (N'WAU', N'Waldau', N'Waldau')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_GEMARKUNGEN (ID_ADR_WB, ID_T_GEMARKUNG, ANTEIL) VALUES (1, 1, 40)")
        Dim preview As String = "", failure As New List(Of Exception)
        Dim shown = InTab(CalneRio.C_Adr.TabGemarkung, Sub(uc)
                                                           ' OnDialog handles the preview window when it
                                                           ' appears and reads the text of its TextBox named
                                                           ' Box; exceptions from the handler go into failure,
                                                           ' and the Using ends the handling after the click.
                                                           Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm)(Sub(d) preview = AdrEditOfficeCalendarJobsTests.Field(Of TextBox)(d, "Box").Text, failure)
                                                               AdrEditOfficeCalendarJobsTests.Click(uc, "bbiPrintPreview")
                                                           End Using
                                                       End Sub)
        Assert.True(shown = "", shown)
        ' If the preview never appears, preview stays empty and the Contains check below fails.
        Assert.Empty(failure)
        Assert.Contains("Waldau", preview)
    End Sub

    <Fact>
    Public Sub WageTab_Info_ListsCreatorAndDatesOfTheWageRecord()
        ' Address 1 gets a category of type ARBEI and a wage record created by user 1 with a fixed
        ' timestamp and no change fields.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'MA', N'Mitarbeiter', N'ARBEI')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_ARB_LOHN (ID_ADR, ID_USERS, DATUM) VALUES (1, 1, '2026-03-04 05:06:07')")
        Dim info As String = "", failure As New List(Of Exception)
        Dim shown = InTab(CalneRio.C_Adr.TabLohn, Sub(uc)
                                                      Using tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_DetailInfo)(Sub(w)
                                                                                                                          ' The info window's vertical grid is bound to a
                                                                                                                          ' DataTable; each column is read as caption=value
                                                                                                                          ' from its first row and joined with '|'.
                                                                                                                          Dim dt = CType(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraVerticalGrid.VGridControl)(w, "vgcDetail").DataSource, DataTable)
                                                                                                                          info = String.Join("|", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.Caption & "=" & dt.Rows(0)(c).ToString))
                                                                                                                      End Sub, failure)
                                                          AdrEditOfficeCalendarJobsTests.Click(uc, "bbiInfo")
                                                      End Using
                                                  End Sub)
        Assert.True(shown = "", shown)
        Assert.Empty(failure)
        ' User 1 reads as ADMIN, and the timestamp is written day first with dots and seconds. The
        ' changer and change date are empty because the inserted record leaves them unset.
        Assert.Equal("USER_KURZ=ADMIN|DATUM=04.03.2026 05:06:07|USER_AND_KURZ=|DATUM_ANDERUNG=", info)
    End Sub

    <Fact>
    Public Sub EudrTab_AccessSavedAndShownAgain()
        Dim shownAgain As String = ""
        Dim shown = InTab(CalneRio.C_Adr.TabEUDR, Sub(uc)
                                                      AdrEditOfficeCalendarJobsTests.Click(uc, "bbiBearbeiten")
                                                      Value(uc, "uctBenutzer", "forst-anna")
                                                      Value(uc, "uctPasswort", "Fichte#7")
                                                      AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                      ' Read back from the editors after the save, so the
                                                      ' test checks the values the tab shows again, not
                                                      ' only the ones typed.
                                                      shownAgain = AdrEditOfficeCalendarJobsTests.Field(Of Object)(uc, "uctBenutzer").Value & ";" & AdrEditOfficeCalendarJobsTests.Field(Of Object)(uc, "uctPasswort").Value
                                                  End Sub)
        Assert.True(shown = "", shown)
        Assert.Equal("forst-anna;Fichte#7", shownAgain)
        Dim stored = DorlaVex.C_Data.Table("SELECT EUDR_USERNAME, EUDR_PASSWORT FROM ADR WHERE ID = 1").Rows(0)
        Assert.Equal("forst-anna", stored("EUDR_USERNAME").ToString)
        ' The password column must not hold the text as entered, even though the editor shows it
        ' as entered after the save.
        Assert.NotEqual("Fichte#7", stored("EUDR_PASSWORT").ToString)
    End Sub

    <Fact>
    Public Sub EudrTab_AStatementAdded_IsLinkedToTheAddressAndListed()
        ' This is the only statement, so it takes ID 1 and is the first row of the pick list.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EUDR_KOPF (NAME, ID_ACL, ID_ACL_ORG) VALUES (N'EUDR-2026-1', 1, 1)")
        Dim listed As String = ""
        Dim shown = InTab(CalneRio.C_Adr.TabEUDR, Sub(uc)
                                                      ' The statements to pick from; the one picked is linked and listed.
                                                      AdrEditOfficeCalendarJobsTests.WithSteps(Sub() AdrEditOfficeCalendarJobsTests.Click(uc, "bbiEUDR_Add"),
                                                                              AdrEditOfficeCalendarJobsTests.StepOn(Of CalneRio.F_GridHelp)(Sub(h)
                                                                                                                               ' Setting DialogResult on a modal WinForms form
                                                                                                                               ' closes it with OK, as if the user had confirmed
                                                                                                                               ' the selected row.
                                                                                                                               h.Controls.OfType(Of DataGridView).Single.Rows(0).Selected = True
                                                                                                                               h.DialogResult = DialogResult.OK
                                                                                                                           End Sub))
                                                      ' The statements grid sits inside the nested
                                                      ' ucEudrData control, so two Field lookups are
                                                      ' chained.
                                                      Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(AdrEditOfficeCalendarJobsTests.Field(Of Object)(uc, "ucEudrData"), "gvEUDR")
                                                      listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "NAME").ToString))
                                                  End Sub)
        Assert.True(shown = "", shown)
        Assert.Equal("EUDR-2026-1", listed)
        ' Single requires exactly one link row, and its columns must be address 1 and statement 1.
        Assert.Equal("1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR, ID_EUDR_KOPF FROM ADR_EUDR_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub EudrTab_ANewStatement_TakesTheOperatorRole_SavedLinkedAndListed()
        Dim listed As String = ""
        Dim shown = InTab(CalneRio.C_Adr.TabEUDR, Sub(uc)
                                                      ' Neu: the statement's editor, its role given by the address (no small primary operator).
                                                      AdrEditOfficeCalendarJobsTests.WithSteps(Sub() AdrEditOfficeCalendarJobsTests.Click(uc, "bbiEUDR_New"),
                                                                              AdrEditOfficeCalendarJobsTests.StepOn(Of CalneRio.F_EUDREdit)(Sub(f)
                                                                                                                               ' The editor is put into edit mode before the name
                                                                                                                               ' is set and saved.
                                                                                                                               AdrEditOfficeCalendarJobsTests.Click(f, "bbiBearbeiten")
                                                                                                                               Value(AdrEditOfficeCalendarJobsTests.Field(Of Object)(f, "ucEudrKopf"), "uctName", "EUDR-2026-5")
                                                                                                                               AdrEditOfficeCalendarJobsTests.Click(f, "bbiSpeichern")
                                                                                                                               ' A refused save is given up, as a user gives it up, so the editor closes.
                                                                                                                               If AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiSpeichern").Enabled Then AdrEditOfficeCalendarJobsTests.Click(f, "bbiAbbrechen")
                                                                                                                               ' Closing the editor returns to the tab, whose grid
                                                                                                                               ' is read next.
                                                                                                                               AdrEditOfficeCalendarJobsTests.Click(f, "bbiClose")
                                                                                                                           End Sub))
                                                      Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(AdrEditOfficeCalendarJobsTests.Field(Of Object)(uc, "ucEudrData"), "gvEUDR")
                                                      listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "NAME").ToString & ";" & gv.GetRowCellValue(r, "T_OPERATOR_TYPE_KURZ").ToString))
                                                  End Sub)
        Assert.True(shown = "", shown)
        ' No role is entered in the editor, so the operator type OP listed here comes from the
        ' address.
        Assert.Equal("EUDR-2026-5;OP", listed)
        ' As the first statement in the table, the new one takes ID 1 and is linked once to
        ' address 1.
        Assert.Equal("1|1", String.Join("|", DorlaVex.C_Data.Table("SELECT ID_ADR, ID_EUDR_KOPF FROM ADR_EUDR_KOPF").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub SubsidiesTab_AGrantSavedAndListed()
        ' The WBFBG category is given to address 1 before the subsidies tab opens.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP) VALUES (N'FBG', N'Forstbetriebsgemeinschaft', N'WBFBG')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        Dim listed As String = ""
        Dim shown = InTab(CalneRio.C_Adr.TabFoerderung, Sub(uc)
                                                            AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")
                                                            Value(uc, "uctZuwendungsbescheid", "ZB-2026-7")
                                                            Value(uc, "ucnProzentFoerderung", "50")
                                                            AdrEditOfficeCalendarJobsTests.Click(uc, "bbiSpeichern")
                                                            Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvFoerderung")
                                                            ' The percent is converted to Decimal and formatted
                                                            ' with no decimals in the invariant culture, so the
                                                            ' 50 entered reads 50.
                                                            listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "ZUWENDUNGSBESCHEID").ToString & ";" & CDec(gv.GetRowCellValue(r, "PROZENT_FOERDERUNG")).ToString("0", Globalization.CultureInfo.InvariantCulture)))
                                                        End Sub)
        Assert.True(shown = "", shown)
        Assert.Equal("ZB-2026-7;50", listed)
    End Sub

    <Fact>
    Public Sub SubsidiesTab_AGrantsDocumentStored()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, TYP) VALUES (N'FBG', N'WBFBG')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_KAT (ID_ADR, ID_T_KAT_ADRESS) VALUES (1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_FOERDER (ID_ADR, ZUWENDUNGSBESCHEID) VALUES (1, N'ZB-2026-7')")
        ' _dir comes from the base class. WriteAllText writes UTF-8 without a byte order mark, so
        ' the ten ASCII characters of the content become ten bytes, the 10 checked below.
        Dim file As String = IO.Path.Combine(_dir, "Bescheid.txt")
        IO.File.WriteAllText(file, "Bescheid 7")
        ' The result of PickFile is disposed in the Finally block, so it does not outlive this
        ' test even when the tab or the assertion throws.
        Dim pick = PickFile(file)
        Try
            ' No new grant is entered here; the document is stored on the grant row inserted
            ' above, and IN-AD-03 is the message expected after it.
            Dim shown = InTab(CalneRio.C_Adr.TabFoerderung, Sub(uc) AdrEditOfficeCalendarJobsTests.Click(uc, "bbiDocNeu"))
            Assert.Contains("IN-AD-03", shown)
        Finally
            pick.Dispose()
        End Try
        ' The single grant row must now hold the file name, its ten stored bytes and user 1 as the
        ' last changer.
        Assert.Equal("Bescheid.txt|10|1", String.Join("|", DorlaVex.C_Data.Table("SELECT DOKUMENT, LENGTH(DOKUMENT_FILE), ID_USERS_ANDERUNG FROM ADR_FOERDER").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub ReceiptsTab_AnInvoiceDocumentListed()
        ' An invoice for address 1 as customer, with one document; both are the first rows of
        ' their tables, so the document's ID_RECH_KOPF 1 points at this invoice.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ADR_KU, RE_NUMMER) VALUES (1, N'R-2026-5')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF_DOKUMENTE (ID_RECH_KOPF, RECH_DOKUMENT) VALUES (1, N'R-2026-5.pdf')")
        Dim listed As String = ""
        Dim shown = InTab(CalneRio.C_Adr.TabBeleg, Sub(uc)
                                                       Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvBelege")
                                                       ' Each row reads number;file name;module, and the
                                                       ' invoice document appears with module RECH.
                                                       listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "DOC_NUMMER").ToString & ";" & gv.GetRowCellValue(r, "DOC_FILENAME").ToString & ";" & gv.GetRowCellValue(r, "MODULE").ToString))
                                                   End Sub)
        Assert.True(shown = "", shown)
        Assert.Equal("R-2026-5;R-2026-5.pdf;RECH", listed)
    End Sub

End Class
