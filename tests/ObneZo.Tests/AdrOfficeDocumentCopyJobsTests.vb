' Opens the office documents window from the main window's tree, clicks its copy button with no
' document selected, and checks that a refusal message appears and no row is written.
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The user's office documents from the main window, behind the licence check as the main window is
''' opened, on a fresh stand-in database.
''' </summary>
Public Class AdrOfficeDocumentCopyJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-adrjobs5-")
    End Sub

    <Fact>
    Public Sub OfficeDocuments_CopiedWithNoDocumentChosen_IsRefused()
        Dim shown As String = ""
        Dim failures = InMainWindow(Function(m)
                                        Global.ObneZo.C_Main_TreeView.tvNode_DoubleClick(m, "DOK_OFFICE", False)
                                        ' Single fails the test unless the double-click left
                                        ' exactly one such window open.
                                        Dim f = Application.OpenForms.OfType(Of Global.ObneZo.F_DokumenteOffice)().Single()
                                        Try
                                            ' The result of this call is dropped, so shown keeps
                                            ' only what the call after the click returns.
                                            Messages()
                                            AdrEditOfficeCalendarJobsTests.Click(f, "bbiDocCopy")
                                            shown = Messages()
                                        Finally
                                            f.Close()
                                        End Try
                                        Return New List(Of String)
                                    End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Contains("FE-GL-01", shown)
        ' The table must still be empty, so the refused copy wrote nothing.
        Assert.Equal(0, CInt(DorlaVex.C_Data.Table("SELECT COUNT(*) FROM DOKUMENTE_OFFICE").Rows(0)(0)))
    End Sub

End Class
