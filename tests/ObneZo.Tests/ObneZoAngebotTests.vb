Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' 028's field app configuration and the invoice run's grouping model on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoAngebotTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-angebot-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
        LanviVo.C_SharedData.ID_User = 1
        LanviVo.C_SharedData.ID_ACL = 1
    End Sub

    ''' <summary>Drives the form from its Shown and closes it; open shows it as the program does.</summary>
    Private Shared Sub Drive(f As Form, open As Action, act As Action(Of Func(Of String, Object)))
        Dim failure As Exception = Nothing
        Dim m As Func(Of String, Object) = Function(n) f.GetType().GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
        AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
            Sub()
                Try
                    act(m)
                Catch ex As Exception
                    failure = ex
                End Try
                f.Close()
            End Sub))
        open()
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
    End Sub

    <Fact>
    Public Sub F_OBRINO_AppConfig_New_Save_WritesTheConfigurationAndAMeasureOfEachTab()
        ' As c_mdiRun.RunF_OBRINO_AppConfig opens it.
        Dim f As New Global.ObneZo.F_OBRINO_AppConfig()
        Drive(f, Sub()
                     f.RunMDI()
                     Application.Run(f)
                 End Sub,
              Sub(m)
                  m("bbiNeu").PerformClick()
                  m("uctName").Value = "Revier Nord"
                  m("bbiSpeichern").PerformClick()
              End Sub)
        Dim k = DorlaVex.C_Data.Table("SELECT ID, NAME, ID_ACL FROM OBRINO_APP_KONFIG")
        Assert.Equal(1, k.Rows.Count)
        Assert.Equal("Revier Nord", k.Rows(0)("NAME").ToString)
        Assert.Equal(1, CInt(k.Rows(0)("ID_ACL")))
        Dim typen = DorlaVex.C_Data.Table("SELECT TYP FROM OBRINO_APP_KONFIG_MASSNAHME WHERE ID_OBRINO_APP_KONFIG = " & CInt(k.Rows(0)("ID")) & " ORDER BY TYP")
        Assert.Equal({"OBRINO_HOLZEINSCHLAG", "OBRINO_KAEFER", "OBRINO_PFLANZUNG", "OBRINO_PFLEGE", "OBRINO_SONSTIGES"},
                     typen.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r(0).ToString).ToArray())
    End Sub

    <Fact>
    Public Sub F_OBRINO_AppConfig_FieldTickedAsFilter_IsSavedAsAFilter()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_OBRINO_FELDER (TYP, FELD_NAME, LANG, DATATYPE, LDNR) VALUES (N'OBRINO_KOPF', N'FLAECHE', N'Fläche', N'DECIMAL', 1)")
        Dim f As New Global.ObneZo.F_OBRINO_AppConfig()
        Drive(f, Sub()
                     f.RunMDI()
                     Application.Run(f)
                 End Sub,
              Sub(m)
                  m("bbiNeu").PerformClick()
                  m("uctName").Value = "Revier Nord"
                  ' On the harvest tab: the head's group and its field ticked for the detail list, the field as a filter.
                  Dim uc = m("ucHE")
                  Dim p As Func(Of String, Object) = Function(n) uc.GetType().GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
                  Dim grp = CType(p("tlData"), DevExpress.XtraTreeList.TreeList).Nodes(0)
                  grp.SetValue(p("colDetail"), True)
                  grp.Nodes(0).SetValue(p("colDetail"), True)
                  grp.Nodes(0).SetValue(p("colIST_FILTER"), True)
                  m("bbiSpeichern").PerformClick()
              End Sub)
        Dim r = DorlaVex.C_Data.Table("SELECT IST_FILTER FROM OBRINO_APP_KONFIG_MASSNAHME_FIELDS")
        Assert.Equal(1, r.Rows.Count)
        Assert.True(CBool(r.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub F_Rech_Autom_Group_RunWithoutAModel_TakesTheUsersStandardModel()
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART, GLOBAL_MODEL) VALUES (N'Eigen', N'', N'AUTOM_RECH_GROUP', 1, 0, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS (NAME, MODEL, RELATION, ID_USERS, STANDART, GLOBAL_MODEL) VALUES (N'Standard', N'', N'AUTOM_RECH_GROUP', 1, 1, 0)")
        ' As F_Rech_AutomAbrech's bbiAutomatGroup opens it: a negative ID asks for the standard model.
        ' The invoice columns come from 027's generators (DEMO_GENERATOR_USE 1; C_Gen reads it once per process).
        Dim useNew = GetType(WfpNGgen.C_Gen).GetField("_useNewGenerator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim before As Object = useNew.GetValue(Nothing) ' read before the option is set: C_Gen's first read takes a fresh database's value
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, NUMBER_VALUE) VALUES (N'DEMO_GENERATOR_USE', 1)")
        useNew.SetValue(Nothing, True)
        Try
            Dim id As Integer = -1
            Dim f As New Global.ObneZo.F_Rech_Autom_Group()
            Drive(f, Sub() f.Run(id), Sub(m) Assert.Equal("Standard", m("bsiModelle").Caption))
            Assert.Equal(2, id)
        Finally
            useNew.SetValue(Nothing, before)
        End Try
    End Sub

End Class
