Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Issue 25, the parts the audit of issues 21 and 25 found without a test: the employees' overview (P14) and the planning
''' nodes' lists (P1, P5, P6, P8, P9, P13), as the main window opens them, behind the licence check, on rows the tests make.
''' </summary>
Public Class AddressPlanJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("adr-plan-jobs-")
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the maps' entry assembly
    End Sub

    Private Shared Function M(o As Object, n As String) As Object
        Dim ty = o.GetType(), fl = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim p = ty.GetProperty(n, fl)
        Return If(p IsNot Nothing, p.GetValue(o), ty.GetField(n, fl).GetValue(o))
    End Function

    <Fact>
    Public Sub EmployeeOverview_TheNodeListsTheMonthsHours_AndItsReportPrintsThem()
        Dim today = Date.Today
        For Each s In {"INSERT INTO ADR (KURZ, NUMMER, NAME, UNZULASSIG) VALUES (N'HUBER', N'501', N'Huber', 0)",
                       "INSERT INTO ADR (KURZ, NUMMER, NAME, UNZULASSIG) VALUES (N'MAIER', N'502', N'Maier', 0)",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME) VALUES (N'A-1', N'Pflege')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        ' Huber's hours of this month; Maier's of the month before are not in the overview.
        Dim first = New Date(today.Year, today.Month, 1)
        For Each z In {Tuple.Create(1, today, "7.5"), Tuple.Create(1, first, "2"), Tuple.Create(2, first.AddDays(-1), "8")}
            DorlaVex.C_Data.ExecuteSQL("INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, DATUM_BUCHUNG, MENGE, ID_AUFTRAG_KOPF, ID_ACL) VALUES (" & z.Item1 & ", @D, " & z.Item3 & ", 1, 1)",
                                       {DorlaVex.C_Data.ParBindDate("D", z.Item2)})
        Next
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
        Dim listed As New List(Of String), printed As String = ""
        Dim preview As New Timer With {.Interval = 200}
        AddHandler preview.Tick, Sub()
                                     Dim p = Application.OpenForms.OfType(Of CylaRa.F_R_PrintRibb)().FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Exit Sub
                                     preview.Stop()
                                     printed = String.Join(vbLf, p.Report.DocumentLines)
                                     p.Close()
                                 End Sub
        Try
            Dim failures = InMainWindow(Function(f)
                                            ImportJobsTests.FocusNode(f, "MITARBEIT_UBERSICHT")
                                            Dim gv = CType(M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                                            For i = 0 To gv.DataRowCount - 1
                                                listed.Add(gv.GetRowCellValue(i, "NAME").ToString & " " & CDec(gv.GetRowCellValue(i, "STUNDEN")).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
                                            Next
                                            Dim items = CType(M(f, "pmDxReport"), DevExpress.XtraBars.PopupMenu).ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item)
                                            preview.Start()
                                            items.First(Function(i) i.Name = "ARBEIT01").PerformClick()
                                            Return New List(Of String)
                                        End Function)
            Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Finally
            preview.Dispose()
        End Try
        Assert.Equal({"Huber 9.5"}, listed)
        Assert.True(printed.Contains("Huber") AndAlso printed.Contains(9.5D.ToString()) AndAlso Not printed.Contains("Maier"), printed)
    End Sub

    <Fact>
    Public Sub PlanningNodes_EachListsTheRecordsOfItsForm()
        For Each s In {"INSERT INTO ADR (KURZ, NUMMER, KURZBEZEICHNUNG, UNZULASSIG, ID_ACL) VALUES (N'HUBER', N'501', N'Huber', 0, 1)",
                       "INSERT INTO AUFTRAG_KOPF (NUMMER, NAME, ZEITERFASSUNG, ID_ACL) VALUES (N'A-1', N'Pflege', 1, 1)",
                       "INSERT INTO ZEIT_ERFASSUNG (ID_ADR_ARB, ID_AUFTRAG_KOPF, MENGE, ID_ACL) VALUES (1, 1, 7.5, 1)",
                       "INSERT INTO FOERDER_KOPF (NUMMER, ID_ADR_WB, ID_ACL_ORG, ID_ACL) VALUES (N'F-1', 1, 1, 1)",
                       "INSERT INTO STEH_PROTOKOLL_KOPF (NUMMER, ID_ACL) VALUES (N'S-1', 1)",
                       "INSERT INTO T_HOLZLAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Nord', 0)",
                       "INSERT INTO T_HOLZLAGERGRUPPE (KURZ, ID_T_HOLZLAGERBEREICH, UNZULASSIG) VALUES (N'Polterplatz', 1, 0)",
                       "INSERT INTO HOLZLAGER (ID_T_HOLZLAGERGRUPPE, NUMMER) VALUES (1, N'HL-1')",
                       "INSERT INTO T_LAGERBEREICH (KURZ, UNZULASSIG) VALUES (N'Werk', 0)",
                       "INSERT INTO T_LAGERGRUPPE (KURZ, ID_T_LAGERBEREICH, UNZULASSIG) VALUES (N'Halle', 1, 0)",
                       "INSERT INTO T_LAGER (KURZ, ID_T_LAGERGRUPPE, UNZULASSIG) VALUES (N'Hof', 1, 0)",
                       "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, MENGE_ZUGANG) VALUES (1, 10)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        DorlaVex.C_Data.ExecuteSQL("UPDATE ZEIT_ERFASSUNG SET DATUM_BUCHUNG = @D", {DorlaVex.C_Data.ParBindDate("D", Date.Today)})
        Dim listed As New List(Of String)
        Dim failures = InMainWindow(Function(f)
                                        Dim gv = CType(M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView)
                                        For Each n In {"AUFTRAGE", "ZEITERFASSUNG", "LEIST_FOERDER", "STEH", "HOLZLAGER_GRUPPE1", "LAGER_GRUPPE1"}
                                            ImportJobsTests.FocusNode(f, n)
                                            listed.Add(n & " " & String.Join(",", Enumerable.Range(0, gv.DataRowCount).Select(Function(i) gv.GetRowCellValue(i, "ID").ToString)))
                                        Next
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Dim shown = Messages()
        Assert.False(shown.Contains("FE-"), shown) ' (the main window's closing asks SI-GL-04)
        Assert.Equal({"AUFTRAGE 1", "ZEITERFASSUNG 1", "LEIST_FOERDER 1", "STEH 1", "HOLZLAGER_GRUPPE1 1", "LAGER_GRUPPE1 1"}, listed)
    End Sub

End Class
