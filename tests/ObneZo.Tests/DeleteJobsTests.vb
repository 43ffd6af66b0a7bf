Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Deletes from the main window's nodes (Löschen on the focused row), as the user does them, on a fresh stand-in database.
''' </summary>
Public Class DeleteJobsTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-deletes-")
    End Sub

    ''' <summary>A notice of one timber entry, with its free fields, stock map sheet and a drawn pile position.</summary>
    Private Shared Sub Notice()
        For Each q In {"INSERT INTO ADR (NUMMER, KURZBEZEICHNUNG, NAME) VALUES (N'2001', N'SW', N'Sägewerk')",
                       "INSERT INTO BM_KOPF (NAME, ID_ACL, ID_ADR_KU, DATUM) VALUES (N'BM-1', 1, 1, GETDATE())",
                       "INSERT INTO HAB_KOPF (NAME, ID_ACL) VALUES (N'Hieb 1', 1)",
                       "INSERT INTO HAB (ID_HAB_KOPF, STK, MENGE, KUBATUR) VALUES (1, 3, 12.5, 12.5)",
                       "INSERT INTO BM_HAB (ID_HAB, ID_BM_KOPF) VALUES (1, 1)",
                       "INSERT INTO BM_KOPF_FREE (ID_BM_KOPF) VALUES (1)",
                       "INSERT INTO BM_KOPF_KARTE (ID_BM_KOPF) VALUES (1)",
                       "INSERT INTO GEO_POSITION (GEO) VALUES (N'POINT (13 48)')",
                       "INSERT INTO BM_KOPF_GEO (ID_BM_KOPF, ID_GEO_POSITION) VALUES (1, 1)"}
            DorlaVex.C_Data.ExecuteSQL(q)
        Next
    End Sub

    ''' <summary>In the main window: the node BM focused, its first row clicked, pBefore run, then the ribbon's Löschen.</summary>
    Private Function DeleteFirstNotice(ByVal pBefore As Action(Of Global.ObneZo.F_Main_Ribb)) As List(Of String)
        Return InMainWindow(Function(f)
                                ImportJobsTests.FocusNode(f, "BM")
                                Dim listed = ImportJobsTests.Listed(f, "ID")
                                If listed.Count <> 1 Then Return New List(Of String) From {"listed: " & String.Join(",", listed)}
                                ClickRow(AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraGrid.GridControl)(f, "gcLV"), 0)
                                pBefore(f)
                                AdrEditOfficeCalendarJobsTests.Field(Of DevExpress.XtraBars.BarButtonItem)(f, "bbiLoschen").PerformClick()
                                For Each o In Application.OpenForms.OfType(Of Global.ObneZo.F_BM)().ToList()
                                    o.Close()
                                Next
                                Return New List(Of String)
                            End Function)
    End Function

    <Fact>
    Public Sub Notice_DeletedFromItsNode_WithItsOwnRows_TheTimberEntryStays()
        Notice()
        Dim failures = DeleteFirstNotice(Sub(f)
                                         End Sub)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Contains("SI-GL-01", Messages()) ' asked first
        Assert.Equal("0 0 0 0 0 0 1", String.Join(" ", {"BM_KOPF", "BM_HAB", "BM_KOPF_FREE", "BM_KOPF_KARTE", "BM_KOPF_GEO", "GEO_POSITION", "HAB"}.Select(Function(n) DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & n).Rows(0)(0).ToString)))
    End Sub

    <Fact>
    Public Sub Notice_OpenInItsForm_IsNotDeleted()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(ZenroRaTests).TypeHandle) ' the notice form's map
        Notice()
        Dim failures = DeleteFirstNotice(Sub(f) Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, "BM", 1, False)) ' the ribbon's Bearbeiten opens it
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.Contains("FE-GL-91", Messages())
        Assert.Equal("1 1", String.Join(" ", {"BM_KOPF", "BM_HAB"}.Select(Function(n) DorlaVex.C_Data.Table("SELECT COUNT(*) FROM " & n).Rows(0)(0).ToString)))
    End Sub

End Class
