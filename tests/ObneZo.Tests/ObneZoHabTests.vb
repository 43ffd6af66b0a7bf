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
    Public Sub HabKopf_NewHeader_SaveData_WritesTheHeaderWithItsSettingsRow()
        ' F_HAB's header page (ucControlsHabKopf) as F_HAB.Run and its save item drive it: Init, RefreshData, CheckData, SaveData.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does: the list generators' own connection
        Dim failure As Exception = Nothing
        Dim id As Integer = 0
        Dim userBefore As Integer = LanviVo.C_SharedData.ID_User, aclBefore As Integer = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
        Dim uc As New Global.ObneZo.ucControlsHabKopf()
        Using f As New DevExpress.XtraEditors.XtraForm()
            f.Controls.Add(uc)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        uc.Init()
                        uc.IdHabKopf = 0
                        uc.RefreshData()
                        Dim uctName = GetType(Global.ObneZo.ucControlsHabKopf).GetProperty("uctName", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
                        uctName.Value = "Hieb 7"
                        Assert.True(uc.CheckData())
                        id = uc.SaveData()
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            Try
                f.ShowDialog()
            Finally
                LanviVo.C_SharedData.ID_User = userBefore
                LanviVo.C_SharedData.ID_ACL = aclBefore
            End Try
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim t = DorlaVex.C_Data.Table("SELECT HAB_KOPF.NAME, HAB_KOPF.ID_ACL, HAB_KOPF_DEF.ID AS ID_DEF FROM HAB_KOPF LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID WHERE HAB_KOPF.ID = " & id)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Hieb 7", t.Rows(0)("NAME").ToString)
        Assert.Equal(1, CInt(t.Rows(0)("ID_ACL")))
        Assert.False(IsDBNull(t.Rows(0)("ID_DEF")))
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

    <Fact>
    Public Sub AuftragPrufung_Run_ShowsTheEntriesOfTheGivenHeader()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES ('Hieb 1', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES ('Hieb 2', 1)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB (ID_HAB_KOPF, NUMMER, ID_T_HABART) VALUES (2, 'H-1', 3)")
        ' The order check opened for the second header, as the order form opens it, and closed at once.
        Dim shown As DataTable
        Using f As New Global.ObneZo.F_HAB_AuftragPrufung()
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(AddressOf f.Close))
            f.Run(2, True)
            Dim gc = GetType(Global.ObneZo.F_HAB_AuftragPrufung).GetProperty("gcHabdaten", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f)
            shown = DirectCast(gc.DataSource, DataTable)
        End Using
        Assert.Equal("Hieb 2", String.Join("|", shown.Rows.Cast(Of DataRow)().Select(Function(r) r("NAME").ToString)))
    End Sub
End Class
