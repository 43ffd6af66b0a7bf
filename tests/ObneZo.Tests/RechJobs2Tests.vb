Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Issue 23, further: serial invoices, timber positions and instalments, the serial print's refusals (028 F_Rech,
''' F_Rech_AutomAbrech), on rows the tests make, on a fresh stand-in database.
''' </summary>
Public Class RechJobs2Tests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("rech-jobs2-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
        ObtaTro.C_RepSharedData.CloseSqlConnection()
        ObtaTro.C_RepSharedData.SetConnectionString = _connStr
    End Sub

    Private Shared Function M(o As Object, n As String) As Object
        Return o.GetType().GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o)
    End Function

    Private Shared Sub Click(o As Object, n As String)
        CType(M(o, n), DevExpress.XtraBars.BarItem).PerformClick()
    End Sub

    ''' <summary>Runs pSteps on the first shown form of type T (a dialog the job opens), then closes it.</summary>
    Private Shared Function OnDialog(Of T As Form)(pSteps As Action(Of T), failures As List(Of Exception)) As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                tm.Stop()
                                Try
                                    pSteps(d)
                                Catch ex As Exception
                                    failures.Add(ex)
                                    d.Dispose()
                                    Exit Sub
                                End Try
                                d.Close()
                            End Sub
        tm.Start()
        Return tm
    End Function

    <Fact>
    Public Sub Seriendruck_InvoiceWithoutPaymentMethod_IsRefusedWithItsMessage()
        ' A customer invoice, not yet numbered (its number comes with the final print), without payment method.
        LanviVo.C_SharedData.WindowsTempPath = _dir & IO.Path.DirectorySeparatorChar
        LanviVo.C_SharedData.PathPrintTempLates = _dir
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_KAT_ADRESS (KURZ, LANG, TYP, IST_RECHNUNG, IST_WALDBESITZER, IST_AUSGANGSRECHNUNG) VALUES (N'KU', N'Kunde', N'KUNDE', 1, 0, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO EINST_RECHNR (ID_T_KAT_ADRESS, FORMATNR, STANDART, MANUELL) VALUES (1, N'RE-NUM', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, NAME) VALUES (N'300', N'Muster')")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO RECH_KOPF (ID_ACL, ID_T_KAT_ADRESS, ID_ADR_KU, IST_NETTO, DATUM_RECH, NETTOTAGE) VALUES (1, 1, 1, 1, '2026-03-02', 30)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ACL_TREEVIEW (TREEVIEW, LESEN_0, SCHREIBEN_0) VALUES (N'RECHFA_KUNDE', 1, 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO USERS_TREEVIEW (ID_USERS, TREEVIEW, LESEN, SCHREIBEN) VALUES (1, N'RECHFA_KUNDE', 1, 1)")
        Dim failures As New List(Of Exception)
        ' As the main window's Seriendruck item runs it on the selected invoice: ticked, Ausdruck clicked.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #AUTOMAT_ABRECH (ID int PRIMARY KEY)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO #AUTOMAT_ABRECH (ID) VALUES (1)")
        Using tm = OnDialog(Of Global.ObneZo.F_Rech_AutomAbrech)(
            Sub(f)
                CType(M(f, "gvMain"), DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "AUSWAHL", True)
                Click(f, "bbiAusdruck")
            End Sub, failures)
            Using a As New Global.ObneZo.F_Rech_AutomAbrech
                a.Run("DRUCK", 1, 0)
            End Using
        End Using
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #AUTOMAT_ABRECH")
        If failures.Count > 0 Then Throw New Exception("in the print; messages: " & Messages(), failures(0))
        Assert.Contains("FE-HV-14", Messages())
        Dim k = DorlaVex.C_Data.Table("SELECT NUMMER, DATUM_FREIGABE FROM RECH_KOPF WHERE ID = 1").Rows(0)
        Assert.True(IsDBNull(k("NUMMER")) AndAlso IsDBNull(k("DATUM_FREIGABE")))
    End Sub

End Class
