Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Address jobs (issues 21 and 18) from the main window, behind the licence check as the main window is opened, on a fresh
''' stand-in database.
''' </summary>
Public Class AdrJobs3Tests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-adrjobs3-")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO T_NATIONEN (KURZ_NATIO, LANG, STANDART, UNZULASSIG) VALUES ('D', 'Deutschland', 1, 0)")
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME, VORNAME, ID_T_NATIONEN) VALUES (N'1001', N'FI', N'Fichte', N'Anna', 1)")
    End Sub

    Private Shared Function Field(Of T)(o As Object, n As String) As T
        Dim ty = o.GetType()
        Do
            Dim p = ty.GetProperty(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(o), T)
            Dim f = ty.GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(o), T)
            ty = ty.BaseType
        Loop
    End Function

    Private Shared Sub Click(o As Object, n As String)
        Field(Of DevExpress.XtraBars.BarButtonItem)(o, n).PerformClick()
    End Sub

    ''' <summary>The quick edit of the address node's focused address; pStep on its address widget's editor (the widget
    ''' maximized as its header button does); what the steps showed is returned.</summary>
    Private Function QuickEdit(ByVal pStep As Action(Of Object)) As String
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        NetJobsTests.ClickInNode(m, "ADR_ALL", "bbiBearbeitenQuick")
                                        Dim f = Application.OpenForms.OfType(Of CalneRio.F_AdresseDM)().Single()
                                        Messages()
                                        Dim doc = Field(Of DevExpress.XtraBars.Docking2010.Views.Widget.Document)(f, "docAdr1")
                                        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(f, doc.Control.Parent.Handle, &HF030)
                                        pStep(doc.MaximizedControl)
                                        shown = Messages()
                                        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(f, doc.Control.Parent.Handle, &HF120)
                                        f.Close()
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Return shown
    End Function

    <Fact>
    Public Sub QuickEdit_AddressChangedAndSaved()
        Dim shown = QuickEdit(Sub(uc)
                                  Click(uc, "bbiBearbeiten")
                                  Field(Of Object)(Field(Of DevExpress.XtraTab.XtraTabControl)(uc, "xtcAdr").SelectedTabPage.Controls(0), "uctName").Value = "Tanne"
                                  Click(uc, "bbiSpeichern")
                              End Sub)
        Assert.True(shown = "", shown)
        Assert.Equal("Tanne", DorlaVex.C_Data.Table("SELECT NAME FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub QuickEdit_ShortNameEmptied_IsRefused()
        Dim shown = QuickEdit(Sub(uc)
                                  Click(uc, "bbiBearbeiten")
                                  Field(Of Object)(Field(Of DevExpress.XtraTab.XtraTabControl)(uc, "xtcAdr").SelectedTabPage.Controls(0), "uctKurzbezeichnung").Value = ""
                                  Click(uc, "bbiSpeichern")
                                  Click(uc, "bbiAbbrechen")
                              End Sub)
        Assert.Contains("FE-GL-49", shown)
        Assert.Equal("FI", DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = 1").Rows(0)(0).ToString)
    End Sub

End Class
