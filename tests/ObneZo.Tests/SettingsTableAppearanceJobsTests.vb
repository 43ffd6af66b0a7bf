' Drives settings dialogs the way the main window opens them, then checks the outcome both in the
' collected message text and in the database. Most tests register a handler with OnDialog before
' the call that opens a dialog; the handler presses buttons through the shared Click and Field
' helpers and reads message text through Messages(). Exceptions the handlers hit go into a failure
' list that is asserted empty once the dialog has closed. Where a test needs existing data, it
' inserts rows with C_Data.ExecuteSQL first. Tests that change process-wide DevExpress settings
' put them back in a Finally block, so later tests start from the same look.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Settings: tasks, appearance, skins, cost projects, special tables, districts and previews, opened as the main window opens them (user 1 of organisation 1) on a
''' fresh stand-in database.
''' </summary>
Public Class SettingsTableAppearanceJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-settings5-")
    End Sub

    <Fact>
    Public Sub Task_WithoutATitle_IsRefused()
        ' shown stays empty unless the handler runs, so a dialog that never opens fails the
        ' FE-GL-49 check below.
        Dim shown As String = ""
        ' Handed to OnDialog together with the handler; anything recorded here fails the test at
        ' Assert.Empty(failure).
        Dim failure As New List(Of Exception)
        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_AufgabeNGEdit)(
            Sub(d)
                ' btnSave is fetched as a plain Control, which has no public PerformClick, so the
                ' click is raised through reflection on the next line.
                Dim save = AdrEditOfficeCalendarJobsTests.Field(Of Control)(d, "btnSave")
                ' Control.OnClick is protected; invoking it with EventArgs.Empty raises the
                ' button's Click handlers just as a user's click does.
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(save, {EventArgs.Empty})
                shown = Messages()
            End Sub, failure)
        Try
            ' The handler acts while this call is inside the dialog; tm is disposed in Finally so
            ' the registration ends even if RunNew throws.
            Global.ObneZo.F_AufgabeNGEdit.RunNew(Nothing, 0) ' as the main window's new-task item opens it
        Finally
            tm.Dispose()
        End Try
        ' With no exception, the refusal message carrying FE-GL-49 proves the save was rejected by
        ' the form's own check.
        Assert.Empty(failure)
        Assert.Contains("FE-GL-49", shown)
        ' The refused task must leave AUFGABE without rows; CInt turns the COUNT result into a
        ' comparable Integer.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM AUFGABE").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Appearance_SavedFromTheRibbon_IsStoredForTheUser_AndShownInTheMainWindow()
        ' These three settings are Shared and so apply to the whole test process; saving the
        ' appearance can change them, hence they are captured here and restored in the Finally
        ' below.
        Dim popupBefore = DevExpress.XtraEditors.WindowsFormsSettings.PopupMenuStyle
        Dim fontBefore = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont
        Dim advancedBefore = DevExpress.XtraGrid.Views.Grid.GridView.UseAdvancedCustomizationForm
        Dim filterShown As Boolean, shown As String = ""
        Dim failure As New List(Of Exception)
        Try
            Dim failures = InMainWindow(Function(f)
                                            ' The main window is put on the ADR node before the
                                            ' appearance dialog is opened from the ribbon.
                                            ImportJobsTests.FocusNode(f, "ADR")
                                            ' Handler order matters: edit mode first, then the
                                            ' find-panel option is ticked, then the record is
                                            ' saved.
                                            Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of Global.ObneZo.F_AppAussehen)(
                                                Sub(d)
                                                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiBearbeiten")
                                                    ' Two nested Field calls reach the check editor
                                                    ' inside the ucAppAussehen user control;
                                                    ' ValueChecked is set late-bound because the field
                                                    ' is typed as Object.
                                                    AdrEditOfficeCalendarJobsTests.Field(Of Object)(AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, "ucAppAussehen"), "uccGridCustomFindpanel").ValueChecked = True
                                                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                                End Sub, failure)
                                            ' The result is discarded so that shown only holds
                                            ' text produced after the ribbon click.
                                            Messages()
                                            Try
                                                ' Clicking bbiAppAussehen opens F_AppAussehen, which
                                                ' the handler above then fills and saves.
                                                AdrEditOfficeCalendarJobsTests.Click(f, "bbiAppAussehen")
                                            Finally
                                                tm.Dispose()
                                            End Try
                                            shown = Messages()
                                            ' Read while the main window is still open, inside
                                            ' InMainWindow, to see whether the saved option took
                                            ' effect on it.
                                            filterShown = AdrEditOfficeCalendarJobsTests.Field(Of Control)(f, "gcGridFilter").Visible
                                            Return New List(Of String)
                                        End Function)
            Assert.Empty(failures)
        Finally
            DevExpress.XtraEditors.WindowsFormsSettings.PopupMenuStyle = popupBefore
            DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont = fontBefore
            DevExpress.XtraGrid.Views.Grid.GridView.UseAdvancedCustomizationForm = advancedBefore
        End Try
        Assert.Empty(failure)
        ' The option is stored per user: USERS_LAYOUT holds 1 for user 1. Convert.ToInt32 accepts
        ' whichever numeric type the column comes back as.
        Assert.Equal(1, Convert.ToInt32(DorlaVex.C_Data.Table("SELECT GRID_CUST_FIND_PANEL FROM USERS_LAYOUT WHERE ID_USERS = 1").Rows(0)(0)))
        Assert.True(filterShown)
        ' An empty string means the save showed no message at all.
        Assert.Equal("", shown)
    End Sub

    <Fact>
    Public Sub CostProject_SavedFromItsNode_ATakenShortNameRefused()
        Dim refused As String = ""
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_T_KLR_PROJEKT)(
                                            Sub(d)
                                                ' Shortcut that fetches a dialog field by name as
                                                ' Object, so Value is set late-bound.
                                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                                ' First record: short name WEG with long name
                                                ' Wegebau, which the first save stores.
                                                m("uctTabelleKurz").Value = "WEG"
                                                m("uctTabelleLang").Value = "Wegebau"
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                                ' Second record reuses WEG with another long name,
                                                ' so only the short name collides and the save is
                                                ' refused with FE-SD-01.
                                                m("uctTabelleKurz").Value = "WEG"
                                                m("uctTabelleLang").Value = "Wegebau Nord"
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                                refused = Messages()
                                                ' Cancels the refused record before the dialog is
                                                ' closed.
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiAbbrechen")
                                            End Sub, failure)
                                        Try
                                            ' Opens the cost project dialog as double-clicking its
                                            ' tree node does.
                                            Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "T_KLR_PROJEKT", False)
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Assert.Contains("FE-SD-01", refused)
        ' Exactly one row, Wegebau: the array comparison fails if the refused Wegebau Nord was
        ' stored as well.
        Assert.Equal({"Wegebau"}, DorlaVex.C_Data.Table("SELECT LANG FROM T_KLR_PROJEKT").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub OrganisationUnit_ANewCentralUnitSavedFromTheTablesNode()
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_T_ACL)(
                                            Sub(d)
                                                ' A second, nested registration: the Using keeps the
                                                ' F_A_T_ACL_NEW handler active only around the
                                                ' bbiNeuZentrale click that opens that dialog.
                                                Using tn = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_T_ACL_NEW)(
                                                    Sub(n)
                                                        ' Controls.Find with True also searches child
                                                        ' containers; (0) takes the first match and throws
                                                        ' if nothing matches.
                                                        n.Controls.Find("txtACL", True)(0).Text = "0200"
                                                        n.Controls.Find("txtKurz", True)(0).Text = "NORD"
                                                        n.Controls.Find("txtLang", True)(0).Text = "Nord"
                                                        ' btnOK is a real Button here, so PerformClick is
                                                        ' enough and no reflection is needed.
                                                        CType(n.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                    End Sub, failure)
                                                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeuZentrale")
                                                End Using
                                                ' Runs after the new-unit dialog has closed, storing
                                                ' the unit it entered.
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                            End Sub, failure)
                                        Try
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "TABELLE", 43, False) ' the organisation units' row of the tables node
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        ' SQL || joins the four columns into one string. The new unit is stored with ID 2, and its
        ' ID_ACL_1 is also 2, its own ID; the ACL keeps its leading zero as text.
        Assert.Equal("NORD|0200|Nord|2", DorlaVex.C_Data.Table("SELECT KURZ || '|' || ACL || '|' || LANG || '|' || ID_ACL_1 FROM ACL WHERE ID = 2").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub Skin_ChosenInTheAppearanceMenu_IsStoredForTheUser()
        ' UserLookAndFeel.Default is shared across the process, so the skin and palette are saved
        ' here and put back in Finally.
        Dim skinBefore = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName
        Dim paletteBefore = DevExpress.LookAndFeel.UserLookAndFeel.Default.PaletteName
        Dim shown As String = ""
        Try
            Dim failures = InMainWindow(Function(f)
                                            ' The appearance group's menu (its caption button) lists the skins; the user picks WXI.
                                            Dim menu = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.PopupMenu)(f, "pmAppearance")
                                            Messages()
                                            ' Single throws unless exactly one link is captioned
                                            ' WXI; PerformClick fires the item as a user's pick
                                            ' does.
                                            menu.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Caption = "WXI").Item.PerformClick()
                                            shown = Messages()
                                            Return New List(Of String)
                                        End Function)
            Assert.Empty(failures)
        Finally
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = skinBefore
            DevExpress.LookAndFeel.UserLookAndFeel.Default.PaletteName = paletteBefore
        End Try
        ' The chosen skin is written to user 1's row in USERS.
        Assert.Equal("WXI", DorlaVex.C_Data.Table("SELECT SKIN_NAME FROM USERS WHERE ID = 1").Rows(0)(0).ToString)
        Assert.Equal("", shown)
    End Sub

    <Fact>
    Public Sub SpecialTable_ImportCodesSavedFromItsNode_ATakenCombinationRefused()
        ' One stored row, FI/L with wood type 1, that the dialog's new row will collide with.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO TSP_IMP_JALVEVIA_HA_HS_ME (ORDNUNG, HA, HS, ID_T_HOLZART) VALUES (1, N'FI', N'L', 1)")
        Dim refused As String = ""
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_TSP_JALVEVIA_HA_HS_ME)(
                                            Sub(d)
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiBearbeiten")
                                                ' Rows are added to the grid's bound DataTable
                                                ' directly rather than typed into grid cells.
                                                Dim dt = DirectCast(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(d, "gcHAHSME").DataSource, DataTable)
                                                Dim row = dt.NewRow()
                                                ' Same HA and HS as the stored row but a different
                                                ' ID_T_HOLZART (2 instead of 1); the refusal shows
                                                ' the check compares the HA/HS pair even when the
                                                ' wood type differs.
                                                row("HA") = "FI" : row("HS") = "L" : row("ID_T_HOLZART") = 2
                                                dt.Rows.Add(row)
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern") ' the stored combination twice: refused
                                                refused = Messages()
                                                ' Changing the same unsaved row to KI makes the pair
                                                ' KI/L, which is new, so the next save goes through.
                                                row("HA") = "KI"
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                            End Sub, failure)
                                        Try
                                            Dim id As Integer = 15 ' the special tables' list row of the import codes, as Bearbeiten opens it
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "SP_TABELLE", id, False)
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Assert.Contains("eindeutig", refused)
        ' Ordered by HA: FI before KI. Exactly two rows, so the refused attempt left no extra row.
        Assert.Equal("FI L|KI L", String.Join("|", DorlaVex.C_Data.Table("SELECT HA, HS FROM TSP_IMP_JALVEVIA_HA_HS_ME ORDER BY HA").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
    End Sub

    <Fact>
    Public Sub SpecialTable_TransportNamesSavedFromItsNode_ANameTwiceRefused()
        Dim refused As String = ""
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_TSP_JALVEVIA_HA_HS_ME)(
                                            Sub(d)
                                                ' The transport tab page is selected before edit
                                                ' mode, so the edit applies to the gcTransportmittel
                                                ' grid.
                                                AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraTab.XtraTabControl)(d, "xtcJALVEVIA").SelectedTabPage = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraTab.XtraTabPage)(d, "xtpTM")
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiBearbeiten")
                                                Dim dt = DirectCast(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(d, "gcTransportmittel").DataSource, DataTable)
                                                ' Two rows with different ID_T_TRANSPORTMITTEL (1
                                                ' and 2) but the same name LKW.
                                                For Each id In {1, 2}
                                                    Dim row = dt.NewRow()
                                                    row("TRANSPORTMITTEL") = "LKW" : row("ID_T_TRANSPORTMITTEL") = id
                                                    dt.Rows.Add(row)
                                                Next
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern") ' the same name twice, none stored yet: refused
                                                refused = Messages()
                                                ' Index 1 is the second LKW row added above;
                                                ' renaming it to Zug removes the duplicate.
                                                dt.Rows(1)("TRANSPORTMITTEL") = "Zug"
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                            End Sub, failure)
                                        Try
                                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "SP_TABELLE", 15, False) ' the import codes' row, as in the case above
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Assert.Contains("eindeutig", refused)
        ' Ordered by ID, which keeps insertion order: LKW then Zug.
        Assert.Equal("LKW|Zug", String.Join("|", DorlaVex.C_Data.Table("SELECT TRANSPORTMITTEL FROM TSP_IMP_JALVEVIA_TRANSPORTMITTEL ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
    End Sub

    <Fact>
    Public Sub District_SavedFromItsNode_ATakenOneRefused()
        ' RunClassConstructor makes the runtime run ZenroRaTests' Shared constructor now, if it
        ' has not run yet in this process, before the dialog is opened.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        Dim refused As String = ""
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_T_GEMARKUNG)(
                                            Sub(d)
                                                Dim m = Function(n As String) AdrEditOfficeCalendarJobsTests.Field(Of Object)(d, n)
                                                Try
                                                    For Each i In {1, 2} ' the second time the same district again
                                                        AdrEditOfficeCalendarJobsTests.Click(d, "bbiNeu")
                                                        m("uctGemarkung").Value = "Hohenau"
                                                        m("uctGemeinde").Value = "Hohenau"
                                                        ' The same four values are entered on both passes,
                                                        ' so the second save is a full duplicate of the
                                                        ' first.
                                                        m("uctGemarkungKnzhl").Value = "06105"
                                                        m("uctFlurstuck").Value = "12/1"
                                                        AdrEditOfficeCalendarJobsTests.Click(d, "bbiSpeichern")
                                                    Next
                                                    refused = Messages()
                                                Finally
                                                    AdrEditOfficeCalendarJobsTests.Click(d, "bbiAbbrechen") ' else closing asks to save, is answered Yes and stays open
                                                End Try
                                            End Sub, failure)
                                        Try
                                            Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "T_GEMARKUNG", False)
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Assert.Contains("FE-SD-01", refused)
        ' Only the first district is stored: one row, district and parcel joined by a space.
        Assert.Equal("Hohenau 12/1", String.Join("|", DorlaVex.C_Data.Table("SELECT GEMARKUNG, FLURSTUECK FROM T_GEMARKUNG").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
    End Sub

    <Fact>
    Public Sub District_AKmlAreaAssigned_ItsOutlineIsStored()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the form's map
        ' The district exists before the dialog opens; the area is then assigned from the dialog.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG (GEMARKUNG, FLURSTUECK) VALUES (N'Hohenau', N'12/1')")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "Hohenau.kml")
        ' One polygon whose ring starts and ends on the same point, closing it as KML linear rings
        ' require.
        IO.File.WriteAllText(file, "<kml xmlns=""http://www.opengis.net/kml/2.2""><Placemark><Polygon><outerBoundaryIs><LinearRing><coordinates>7.85,47.99,0 7.86,47.99,0 7.86,48.0,0 7.85,47.99,0</coordinates></LinearRing></outerBoundaryIs></Polygon></Placemark></kml>")
        Dim shown As String = ""
        Dim failure As New List(Of Exception)
        ' PickFile is given the written path before the main window starts and is disposed in the
        ' same Finally as tm.
        Dim pick = PickFile(file)
        Dim failures = InMainWindow(Function(f)
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of CalneRio.F_A_T_GEMARKUNG)(
                                            Sub(d)
                                                AdrEditOfficeCalendarJobsTests.Click(d, "bbiKMLFlaeche")
                                                ' Collects the message shown after the area is read,
                                                ' checked below for IN-GL-23.
                                                shown = Messages()
                                            End Sub, failure)
                                        Try
                                            Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(f, "T_GEMARKUNG", False)
                                        Finally
                                            tm.Dispose()
                                            pick.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        Assert.Contains("IN-GL-23", shown)
        ' Single requires exactly one joined geo row; it holds the bare file name as the document
        ' and POLYGON as the geometry type.
        Assert.Equal("Hohenau.kml|POLYGON", String.Join("|", DorlaVex.C_Data.Table("SELECT O.DOKUMENT, G.TYP FROM T_GEMARKUNG_GEO G JOIN GEO_POSITION P ON P.ID = G.ID_GEO_POSITION JOIN GEO_POSITION_ORIG O ON O.ID = P.ID_GEO_POSITION_ORIG").Rows.Cast(Of DataRow).Single().ItemArray))
    End Sub

    <Fact>
    Public Sub HtmlPreview_ShowsTheFocusedAddress()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, MATCHCODE, NAME) VALUES (N'4711', N'Forstgut Ebner', N'EBNER', N'Ebner')")
        ' The document row is tied to the address through INSERT ... SELECT by NUMMER, so no
        ' address ID has to be known in advance.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MIDETOR32_DOKUMENTE (ID_ADR, ART, DOC_NUMMER) SELECT ID, N'Gutschrift', N'GS-17' FROM ADR WHERE NUMMER = N'4711'")
        Dim shown As String = "", said As String = ""
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR")
                                        Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvMain")
                                        ' LocateByValue finds the row handle of the inserted
                                        ' address; focusing it makes that address the one the
                                        ' preview shows.
                                        gv.FocusedRowHandle = gv.LocateByValue("KURZBEZEICHNUNG", "Forstgut Ebner")
                                        ' Clears earlier messages so said only holds what
                                        ' switching the preview on produces.
                                        Messages()
                                        AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.BarCheckItem)(f, "bciHtmlPreview").Checked = True
                                        ' Reads the template text of the HTML control inside the
                                        ' ucDataPreview user control, after the check item has
                                        ' been set.
                                        shown = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraEditors.HtmlContentControl)(AdrEditOfficeCalendarJobsTests.Field(Of Object)(f, "ucDataPreview"), "cHTML").HtmlTemplate.Template
                                        said = Messages()
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        ' Both the short name and the matchcode of the focused address appear in the generated
        ' template.
        Assert.Contains("Forstgut Ebner", shown)
        Assert.Contains("EBNER", shown)
        Assert.Equal("", said)
        Assert.Contains("card-area", shown) ' the receipts section (its cards are drawn empty: the preview's card content is "")
    End Sub

    <Fact>
    Public Sub GridPrintPreview_HoldsTheNodesRows()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'4712', N'Sägewerk Moser', N'Moser')")
        Dim shown As String = ""
        Dim failure As New List(Of Exception)
        Dim failures = InMainWindow(Function(f)
                                        ImportJobsTests.FocusNode(f, "ADR")
                                        Dim tm = LogistikAssistantDeleteJobsTests.OnDialog(Of DevExpress.XtraPrinting.Preview.PrintPreviewRibbonForm)(
                                            Sub(d) shown = AdrEditOfficeCalendarJobsTests.Field(Of TextBox)(d, "Box").Text, failure)
                                        Try
                                            ' The ribbon's print preview button prints the grid of
                                            ' the focused ADR node.
                                            AdrEditOfficeCalendarJobsTests.Click(f, "bbiPrintPreview")
                                        Finally
                                            tm.Dispose()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.Empty(failures)
        Assert.Empty(failure)
        ' The address inserted before the window opened appears among the printed rows.
        Assert.Contains("Sägewerk Moser", shown)
        ' The page header's print date and the footer's page number, filled.
        Assert.Contains(Date.Today.ToShortDateString(), shown)
        ' Matches both German and English page captions, so the check does not depend on the UI
        ' language.
        Assert.Matches("(Seite|Page) 1 (von|of) 1", shown)
    End Sub

End Class
