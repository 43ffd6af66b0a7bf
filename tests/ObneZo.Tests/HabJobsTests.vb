Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Timber lists (issue 22): F_Holz opened from the main window's timber node, on a fresh stand-in database.
''' </summary>
Public Class HabJobsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-habjobs-")
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr ' as AppMgr does
        WfpLocCore.C_Loc.SetLanguage("DE")
        LanviVo.C_SharedData.ID_User = 1 ' as the login sets them
        LanviVo.C_SharedData.ID_ACL = 1
    End Sub

    ''' <summary>The main window's Neu (pId 0) or Bearbeiten on the timber node; pStep runs on F_Holz once it is shown.</summary>
    Private Function InHolz(ByVal pId As Integer, ByVal pStep As Action(Of Global.ObneZo.F_Holz)) As Exception
        Dim failure As Exception = Nothing
        Dim main As New DevExpress.XtraBars.Ribbon.RibbonForm()
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_Holz)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               t.Stop()
                               Try
                                   pStep(f)
                               Catch ex As Exception
                                   failure = ex
                               End Try
                               f.Close()
                               main.Close()
                           End Sub
        AddHandler main.Shown, Sub() main.BeginInvoke(New Action(
            Sub()
                Try
                    t.Start()
                    If pId = 0 Then
                        Global.ObneZo.C_Main_TreeView.tsb_Neu(main, "HAB", pId)
                    Else
                        Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(main, "HAB", pId, False)
                    End If
                Catch ex As Exception
                    failure = ex
                    main.Close()
                End Try
            End Sub))
        main.ShowDialog()
        t.Dispose()
        Return failure
    End Function

    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If p IsNot Nothing Then Return CType(p.GetValue(o), T)
        Return CType(ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(o), T)
    End Function

    <Fact>
    Public Sub NewList_SaveWithoutName_IsRefused_ThenSavedWithIt()
        Dim refused As String = "", after As Integer = -1
        Dim failure = InHolz(0, Sub(f)
                                    Dim tab = f.Controls.Find("xtpKopfdaten", True).Single().Controls(0)
                                    Dim kopf = tab.Controls.Find("xtpKopf", True).Single().Controls(0)
                                    Dim save = Field(Of DevExpress.XtraBars.BarButtonItem)(tab, "bbiSpeichern")
                                    Field(Of Object)(kopf, "uctName").Value = ""
                                    save.PerformClick()
                                    refused = Messages()
                                    after = CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM HAB_KOPF").Rows(0)(0))
                                    Field(Of Object)(kopf, "uctName").Value = "Hieb 7"
                                    save.PerformClick()
                                End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Contains("FE-GL-49", refused)
        Assert.Equal(0, after)
        Assert.Equal("Hieb 7", DorlaVex.C_Data.Table("SELECT NAME FROM HAB_KOPF").Rows.Cast(Of DataRow).Single()(0).ToString)
    End Sub

    Private Function Messages() As String
        Dim log As String = Path.Combine(_dir, "messages.log")
        If Not File.Exists(log) Then Return ""
        Dim text As String = File.ReadAllText(log)
        File.Delete(log)
        Return text.Trim
    End Function
End Class
