Imports System.IO
Imports Xunit

''' <summary>
''' 028's timber entry form F_HAB on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoHabTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-hab-")
    End Sub

    <Fact>
    Public Sub F_HAB_NewHeader_Save_WritesTheHeader()
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle)
        Dim failure As Exception = Nothing
        Dim userBefore As Integer = LanviVo.C_SharedData.ID_User, aclBefore As Integer = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        Using host As New DevExpress.XtraEditors.XtraForm()
            AddHandler host.Shown, Sub() host.BeginInvoke(New Action(
                Sub()
                    Dim f As Global.ObneZo.F_HAB = Nothing
                    Try
                        f = New Global.ObneZo.F_HAB()
                        f.Run(0, False)
                        Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_HAB).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f)
                        m("bbiSpeichern").PerformClick()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    If f IsNot Nothing Then f.Close()
                    host.Close()
                End Sub))
            Try
                host.ShowDialog()
            Finally
                LanviVo.C_SharedData.ID_User = userBefore
                LanviVo.C_SharedData.ID_ACL = aclBefore
            End Try
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim t = DorlaVex.C_Data.Table("SELECT HAB_KOPF.NAME, HAB_KOPF_DEF.ID FROM HAB_KOPF LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID")
        Assert.Equal(1, t.Rows.Count)
    End Sub
    <Fact>
    Public Sub LosNeubildung_NoFreeLogs_WarnsAndDropsItsTempTable()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES ('Hieb 1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (1, 'H-1', 3)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)")

        ' The only log is on a machine book: nothing to rebuild. A second run makes #LOS anew, so the first dropped it.
        Assert.False(Global.ObneZo.c_hab.OnLosNeubildung_ItemClick(1, 3))
        Assert.False(Global.ObneZo.c_hab.OnLosNeubildung_ItemClick(1, 3))
        Assert.Contains("FE-GL-50", File.ReadAllText(Path.Combine(_dir, "messages.log")))
    End Sub
End Class
