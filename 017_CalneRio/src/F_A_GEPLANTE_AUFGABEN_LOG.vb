' Written for the build: no file of the project holds F_A_GEPLANTE_AUFGABEN_LOG; only the member its caller uses.
''' <summary>
''' The events the scheduled-task service wrote to the Windows application log (F_A_GEPLANTE_AUFGABEN's
''' "show events"): time, type and message of each entry whose source is the service, newest first.
''' </summary>
Public Class F_A_GEPLANTE_AUFGABEN_LOG
    Inherits System.Windows.Forms.Form

    Private ReadOnly dgv As New System.Windows.Forms.DataGridView With {.Dock = System.Windows.Forms.DockStyle.Fill, .ReadOnly = True,
        .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells}

    Public Sub New()
        Controls.Add(dgv)
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Size = New System.Drawing.Size(800, 500)
    End Sub

    ''' <summary>
    ''' Shows the log entries of the service pServiceName; a log that can't be read is reported.
    ''' </summary>
    Public Sub Run(ByVal pServiceName As String)
        Text = pServiceName
        Dim dt As New DataTable
        dt.Columns.Add("ZEIT", GetType(Date))
        dt.Columns.Add("TYP", GetType(String))
        dt.Columns.Add("MELDUNG", GetType(String))
        Try
            Using log As New System.Diagnostics.EventLog("Application")
                For Each entry As System.Diagnostics.EventLogEntry In log.Entries
                    If String.Equals(entry.Source, pServiceName, StringComparison.OrdinalIgnoreCase) Then
                        dt.Rows.Add(entry.TimeGenerated, entry.EntryType.ToString, entry.Message)
                    End If
                Next
            End Using
        Catch ex As Exception
            LanviVo.C_MssgBox.ucMssgBox(pServiceName & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End Try
        dt.DefaultView.Sort = "ZEIT DESC"
        dgv.DataSource = dt.DefaultView
        ShowDialog()
    End Sub
End Class
