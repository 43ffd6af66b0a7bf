' Gives each test instance its own temp folder and opens the ObneZoTest catalog as C_Data's shared
' connection. The test then drives ucVertragAbschlag_edit inside a shown form, so its ribbon
' buttons and grid events run as they would in the program. It checks the row written for contract
' 5 and the message logged when a save is refused.
Imports System.IO
Imports System.Windows.Forms
Imports DorlaVex
Imports LanviVo
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' 028_ObneZo's contract forms on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class ObneZoVertragTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezo-vertrag-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        ' The schema folder variable is set only around this first open and cleared right after
        ' it.
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        ' Drops any connection a previous test left in C_Data before binding it to this catalog.
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    ''' <summary>
    ''' Walks up from the test binaries' folder to the first ancestor that holds db/01_schema.sql.
    ''' </summary>
    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    ''' <summary>
    ''' The message-log variable is not cleared here; the test clears it in its own Finally.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub ucVertragAbschlag_edit_EditAddSave_ThroughTheJoinedEvents_WritesTheDeductionOfTheContract()
        Dim log As String = Path.Combine(_dir, "messages.log")
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", log)
        C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF (ID, NUMMER) VALUES (5, 'V-5')")
        C_Data.ExecuteSQL("INSERT INTO T_ABSCHLAG_TYP (ID, KURZ, LANG, IST_PROZENT, MENGE_AUS) VALUES (1, 'RAB', 'Rabatt', 1, 'SUMME')")
        Dim failure As Exception = Nothing
        Try
            Using f As New Form(), uc As New ObneZo.ucVertragAbschlag_edit()
                ' Reads a non-public instance property of the control by name; the Object result
                ' is late-bound, so PerformClick and the grid calls resolve at run time.
                Dim m As Func(Of String, Object) = Function(n) GetType(ObneZo.ucVertragAbschlag_edit).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(uc)
                uc.Dock = DockStyle.Fill
                f.Controls.Add(uc)
                ' The steps run through BeginInvoke after Shown, so the control is fully shown
                ' first; an assertion failure is kept in failure, and f.Close still runs, so
                ' ShowDialog returns.
                AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                    Sub()
                        Try
                            uc.Run(5, False, False)
                            m("bbiBearbeiten").PerformClick()
                            m("sbAdd").PerformClick()
                            Dim gv = m("gvMain")
                            Assert.Equal(1, gv.RowCount)
                            ' A deduction needs its text: saving without one is refused and the edit stays open.
                            gv.SetRowCellValue(gv.FocusedRowHandle, "ID_T_ABSCHLAG_TYP", 1)
                            ' The row has a type but no BEZEICHNUNG: the save is refused,
                            ' Speichern stays enabled, and FE-GL-10 goes to the log checked at the
                            ' end.
                            m("bbiSpeichern").PerformClick()
                            Assert.True(m("bbiSpeichern").Enabled)
                            gv.SetRowCellValue(gv.FocusedRowHandle, "BEZEICHNUNG", "Rabatt 2%")
                            gv.SetRowCellValue(gv.FocusedRowHandle, "WERT", 2.5D)
                            m("bbiSpeichern").PerformClick()
                            Assert.False(m("bbiSpeichern").Enabled)
                            Assert.True(uc.bolChange)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        f.Close()
                    End Sub))
                f.ShowDialog()
            End Using
        Finally
            Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        End Try
        ' Rethrows the captured failure only after the form has closed.
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Dim t As DataTable = C_Data.Table("SELECT LINE, BEZEICHNUNG, WERT, ID_T_ABSCHLAG_TYP FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = 5")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(1, CInt(t.Rows(0)("LINE")))
        Assert.Equal("Rabatt 2%", t.Rows(0)("BEZEICHNUNG").ToString)
        Assert.Equal(2.5D, CDec(t.Rows(0)("WERT")))
        Assert.Contains("FE-GL-10", File.ReadAllText(log))
    End Sub

End Class
