Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Issue 25, the imports, further: a file the test writes into the import folder is listed on its node of the main window,
''' selected and read in with Einlesen; the records made from it are listed on their node. Behind the licence check.
''' </summary>
Public Class ImportJobs2Tests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("import-jobs2-")
    End Sub

    ''' <summary>In the main window: pStep; what it throws fails the test.</summary>
    Private Sub InMain(ByVal pStep As Action(Of Global.ObneZo.F_Main_Ribb))
        Dim failures = InMainWindow(Function(f)
                                        pStep(f)
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures) & " messages: " & Messages())
    End Sub

    ' A waybill: its original file and sender, its dispatch and receiving stations and its waggon (pWaggonTag: the waggon's
    ' number tag); the file's name ends in the waybill's message (status 20).
    Private Function CimFile(ByVal pWaggonTag As String) As String
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_CIM_STATUS (NUMMER, KURZ, LANG) VALUES (N'20', N'ANG', N'angenommen')")
        Dim file As String = Path.Combine(_dir, "PFAD_CIM_IMP", "FB4711_20.xml")
        System.IO.File.WriteAllText(file, "<frachtbriefe><original_filename>FB-4711</original_filename><absender>Bahn</absender>" &
            "<versandbhf><bhfname>Passau</bhfname></versandbhf><empfangsbhf><bhfname>Linz</bhfname></empfangsbhf>" &
            "<wagen><" & pWaggonTag & ">31 80 4721 001-2</" & pWaggonTag & "></wagen></frachtbriefe>")
        Return file
    End Function

    <Fact>
    Public Sub IMPORTCIM_Einlesen_ImportsTheWaybill_AndItsNoteIsListed()
        Dim file As String = CimFile("wagennr")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTCIM")
                   ImportJobsTests.ReadIn(f, file)
                   Assert.Equal("", Messages())
                   Assert.True(IO.File.Exists(Path.Combine(_dir, "PFAD_CIM_IMP", "importiert", "FB4711_20.xml")))
                   ImportJobsTests.FocusNode(f, "CIM")
                   Assert.Equal({"1"}, ImportJobsTests.Listed(f, "ID"))
               End Sub)
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, TRANSPORTMITTEL_NR, ID_T_CIM_STATUS FROM CIM_KOPF").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"FB-4711", "31 80 4721 001-2", "1"}, {k(0).ToString, k(1).ToString, k(2).ToString})
        Dim fb = DorlaVex.C_Data.Table("SELECT FB.absender, FB.FILE_NAME_XML, FB.CIM_STATUS, V.bhfname, E.bhfname FROM FB_frachtbriefe FB " &
                                       "INNER JOIN FB_versandbhf V ON V.ID_FB_frachtbriefe = FB.ID INNER JOIN FB_empfangsbhf E ON E.ID_FB_frachtbriefe = FB.ID").Rows(0)
        Assert.Equal({"Bahn", "FB4711_20.xml", "20", "Passau", "Linz"}, fb.ItemArray.Select(Function(x) x.ToString).ToArray)
        Assert.Equal("1", DorlaVex.C_Data.Table("SELECT ID_CIM_KOPF FROM CIM_STATUS WHERE ID_FB_FRACHTBRIEFE = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub IMPORTCIM_AWaggonWithoutItsNumberTag_IsRefused()
        Dim file As String = CimFile("wagennummer")
        InMain(Sub(f)
                   ImportJobsTests.FocusNode(f, "IMPORTCIM")
                   ImportJobsTests.ReadIn(f, file)
                   Assert.Contains("FE-LG-27", Messages())
               End Sub)
        Assert.True(IO.File.Exists(Path.Combine(_dir, "PFAD_CIM_IMP", "abgewiesen", "FB4711_20.xml")))
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM FB_frachtbriefe").Rows(0)(0)))
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM CIM_KOPF").Rows(0)(0)))
    End Sub

End Class
