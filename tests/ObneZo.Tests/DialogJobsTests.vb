Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Jobs that pick a file in Mono's own open-file dialog, from the main window behind the licence check,
''' on a fresh stand-in database; the dialog is answered as a user answers it.
''' </summary>
Public Class DialogJobsTests
    Inherits MainWindowTest

    ' What Mono's open-file dialog remembers, put back after the test: its folder, recent names and place (kept for the
    ' process) and the user's recently used files (a file in the home folder).
    Private Shared ReadOnly Config As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig")
    Private Shared ReadOnly Keys As String() = {"LastFolder", "FileNames", "Width", "Height", "X", "Y"}
    Private ReadOnly _configBefore As Object() = Keys.Select(Function(k) Config.GetMethod("GetValue").Invoke(Nothing, {"FileDialog", k})).ToArray
    Private ReadOnly _recent As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".recently-used")
    Private ReadOnly _recentBefore As Byte() = If(File.Exists(_recent), File.ReadAllBytes(_recent), Nothing)

    Public Sub New()
        MyBase.New("obnezo-dialogjobs-")
    End Sub

    Public Overrides Sub Dispose()
        For i As Integer = 0 To Keys.Length - 1
            If _configBefore(i) Is Nothing Then
                Config.GetMethod("RemoveClassValue").Invoke(Nothing, {"FileDialog", Keys(i)})
            Else
                Config.GetMethod("SetValue").Invoke(Nothing, {"FileDialog", Keys(i), _configBefore(i)})
            End If
        Next
        If _recentBefore Is Nothing Then File.Delete(_recent) Else File.WriteAllBytes(_recent, _recentBefore)
        MyBase.Dispose()
    End Sub

    ''' <summary>A step that answers Mono's open-file dialog with the file pPath: its folder typed into the file-name box and
    ''' opened first (the dialog starts in the folder it remembers, or a Desktop folder this machine lacks, and its Open
    ''' button refuses a missing current folder with a message box of its own), then the file's path, and Open.</summary>
    Private Shared Function OpenFile(ByVal pPath As String) As Tuple(Of Type, Action(Of Form))
        Return Tuple.Create(GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm"), New Action(Of Form)(
            Sub(d)
                Dim box = d.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                For Each s In {Path.GetDirectoryName(pPath), pPath}
                    box.Text = s
                    d.AcceptButton.PerformClick()
                Next
            End Sub))
    End Function

    ''' <summary>The address's documents tab; pStep on it, then the tab closed; the messages shown are returned.</summary>
    Private Function OnDocumentsTab(ByVal pStep As Action(Of Control)) As String
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME) VALUES (N'1001', N'FI', N'Fichte', N'Anna')")
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() CalneRio.C_Adr.RunAdrFormTab(m, 1, False, CalneRio.C_Adr.TabDokumente),
                                                                AdrEditOfficeCalendarJobsTests.StepOn(Of DevExpress.XtraEditors.XtraForm)(Sub(w)
                                                                                                                              Messages()
                                                                                                                              Try
                                                                                                                                  pStep(w.Controls(0))
                                                                                                                              Finally
                                                                                                                                  shown = Messages()
                                                                                                                                  w.Close()
                                                                                                                              End Try
                                                                                                                          End Sub))
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Return shown
    End Function

    <Fact>
    Public Sub DocumentsTab_AFilePicked_StoredListedAndDeleted()
        Dim file As String = Path.Combine(_dir, "Lageplan 12.txt")
        IO.File.WriteAllText(file, "Parzelle 12/3")
        Dim listed As String = ""
        Dim shown = OnDocumentsTab(Sub(uc)
                                       AdrEditOfficeCalendarJobsTests.WithSteps(Sub() AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu"), OpenFile(file))
                                       Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(uc, "gvDokumente")
                                       listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "DOKUMENT").ToString))
                                       Dim stored = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM ADR_DOKUMENTE WHERE ID_ADR = 1")
                                       listed &= ";" & Text.Encoding.UTF8.GetString(stored, 0, stored.Length - 1) ' one byte more than the file, as the tab stores it
                                       AdrEditOfficeCalendarJobsTests.Click(uc, "bbiLoschen")
                                       listed &= "/" & gv.RowCount
                                   End Sub)
        Assert.Equal("Lageplan 12.txt;Parzelle 12/3/0", listed)
        Assert.Contains("IN-AD-03", shown)
        Assert.Contains("SI-GL-01", shown)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ADR_DOKUMENTE").Rows.Count)
    End Sub

    <Fact>
    Public Sub DocumentsTab_AnOpenedDocumentChanged_IsWrittenBackOnClosing()
        LanviVo.C_SharedData.WindowsTempPath = _dir & Path.DirectorySeparatorChar
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR_DOKUMENTE (ID_ADR, DOKUMENT, DOKUMENT_FILE) VALUES (1, N'Lageplan 12.txt', @F)",
                                   DorlaVex.C_Data.ParBindVarBinary("F", Text.Encoding.UTF8.GetBytes("Parzelle 12/3" & vbNullChar)))
        ' Bearbeiten on the listed document opens its copy in the temp folder; the copy is changed, then the tab closed.
        OnDocumentsTab(Sub(uc)
                           AdrEditOfficeCalendarJobsTests.Click(uc, "bbiBearbeiten")
                           Dim copy As String = Path.Combine(_dir, "Lageplan 12.txt")
                           File.WriteAllText(copy, "Parzelle 12/4")
                           File.SetLastWriteTime(copy, Date.Now.AddMinutes(1))
                       End Sub)
        Dim row = DorlaVex.C_Data.Table("SELECT DOKUMENT_FILE, IST_ZIP FROM ADR_DOKUMENTE").Rows.Cast(Of DataRow).Single()
        Dim stored = CType(row("DOKUMENT_FILE"), Byte())
        Assert.Equal("Parzelle 12/4", Text.Encoding.UTF8.GetString(stored, 0, stored.Length - 1)) ' one byte more than the file, as the tab stores it
        Assert.False(CBool(row("IST_ZIP")))
    End Sub

    <Fact>
    Public Sub DocumentsTab_WithoutTheWriteRight_NewIsRefused()
        DorlaVex.C_Data.ExecuteSQL("UPDATE USERS_TREEVIEW SET SCHREIBEN = 0 WHERE ID_USERS = 1 AND TREEVIEW = N'ADR_TAB_DOKUMENTE'")
        Dim shown = OnDocumentsTab(Sub(uc) AdrEditOfficeCalendarJobsTests.Click(uc, "bbiNeu")) ' no dialog opens
        Assert.Contains("FE-G1-25", shown)
        Assert.Equal(0, DorlaVex.C_Data.Table("SELECT ID FROM ADR_DOKUMENTE").Rows.Count)
    End Sub

    ''' <summary>A GPX file with one waypoint at pLat/pLon imported on the cadastral queries' node (BEV_ABFRAGEN) with the
    ''' import's Auswahl; what the queries' grid then lists and the messages shown.</summary>
    Private Function GpxImported(ByVal pLat As String, ByVal pLon As String, ByRef pShown As String) As String
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
        Dim file As String = Path.Combine(_dir, "Grenzpunkte.gpx")
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><gpx version=""1.1"" creator=""test"" xmlns=""http://www.topografix.com/GPX/1/1"">" &
                                   "<wpt lat=""" & pLat & """ lon=""" & pLon & """><time>2026-05-04T08:00:00Z</time><name>Grenzstein 7</name></wpt></gpx>")
        Dim listed As String = "", shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "BEV_ABFRAGEN", False),
                                            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_BEVSchnitstelle)(Sub(f)
                                                Messages()
                                                Try
                                                    AdrEditOfficeCalendarJobsTests.WithSteps(Sub() AdrEditOfficeCalendarJobsTests.Click(f, "bbiImpGPX"), OpenFile(file),
                                                        AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_BEVImpGPX)(Sub(g)
                                                                                                              AdrEditOfficeCalendarJobsTests.Click(g, "bbiAuswahl")
                                                                                                              If g.Visible Then g.Close() ' refused: the user closes the list
                                                                                                          End Sub))
                                                    Dim gv = AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "gvAbfragen")
                                                    listed = String.Join("|", Enumerable.Range(0, gv.RowCount).Select(Function(r) gv.GetRowCellValue(r, "BEM_KURZ").ToString & String.Format(Globalization.CultureInfo.InvariantCulture, ";{0};{1}", gv.GetRowCellValue(r, "LATITUDE"), gv.GetRowCellValue(r, "LONGITUDE"))))
                                                Finally
                                                    shown = Messages()
                                                    f.Close()
                                                End Try
                                            End Sub))
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        pShown = shown
        Return listed
    End Function

    <Fact>
    Public Sub CadastralQueries_GpxWaypointImported_AndListed()
        Dim shown As String = ""
        Assert.Equal("Grenzstein 7;47.5;14.25", GpxImported("47.5", "14.25", shown))
        Assert.True(shown = "", shown)
    End Sub

    <Fact>
    Public Sub CadastralQueries_GpxWaypointOutsideAustria_IsRefused()
        Dim shown As String = ""
        Assert.Equal("", GpxImported("52.52", "13.40", shown))
        Assert.Contains("FE-G1-11", shown)
    End Sub

End Class
