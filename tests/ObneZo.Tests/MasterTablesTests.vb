Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The master tables (the settings' table nodes), opened as the main window opens them (user 1 of organisation 1) on a fresh
''' stand-in database.
''' </summary>
Public Class MasterTablesTests
    Inherits MainWindowTest

    Public Sub New()
        MyBase.New("obnezo-tables-")
    End Sub

    <Fact>
    Public Sub EveryRowOfTheTableNodes_OpensItsFormWithBearbeiten()
        Dim opened As Integer
        Dim failures = InMainWindow(
            Function(f)
                Dim l As New List(Of String)
                Dim shownForm As String = ""
                Dim closer As New Timer With {.Interval = 100}
                AddHandler closer.Tick, Sub()
                                            For Each o In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot f AndAlso x.Visible AndAlso x.GetType.Name <> "WaitForm").ToList
                                                shownForm = o.GetType.Name
                                                o.Close()
                                            Next
                                        End Sub
                closer.Start()
                For Each node In {"TABELLE", "SP_TABELLE", "STEH_TABELLE", "TABELLE_KLR", "TABELLE_ELD", "TABELLE_FBW"}
                    Dim ids As New List(Of Integer)
                    Try
                        ImportJobsTests.FocusNode(f, node)
                        ids = ImportJobsTests.Listed(f, "ID").Select(Function(s) CInt(s)).ToList
                    Catch ex As Exception
                        l.Add(node & ": " & ex.Message)
                    End Try
                    If Messages() <> "" OrElse ids.Count = 0 Then l.Add(node & ": no list")
                    For Each id In ids
                        shownForm = ""
                        Try
                            Global.ObneZo.C_Main_TreeView.tsb_Bearbeiten(f, node, id, False) ' as the ribbon's Bearbeiten opens the focused row
                        Catch ex As Exception
                            l.Add(node & " " & id & ": " & ex.Message & " @ " & ex.StackTrace.Split(CChar(vbLf)).FirstOrDefault(Function(s) s.Contains(".vb:")))
                        End Try
                        Dim shown = Messages()
                        If shown <> "" Then l.Add(node & " " & id & ": " & shown.Replace(Environment.NewLine, " | "))
                        If shownForm = "" Then l.Add(node & " " & id & ": no form") Else opened += 1
                    Next
                Next
                closer.Stop()
                Return l
            End Function)
        Assert.True(failures.Count = 0, String.Join(Environment.NewLine, failures))
        Assert.True(opened > 130, "forms opened: " & opened)
    End Sub

End Class
