Public Class R_AdrDemo

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetConnStr()
        Me.Name = "ADR01_Vorlage"

    End Sub

    Friend Sub New(ByVal PathReportTemplate As String, ByVal Adr_IDs As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.New()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        If PathReportTemplate <> "" Then
            ' A path to a missing file keeps the built-in design without error.
            If System.IO.File.Exists(PathReportTemplate) Then
                Me.LoadLayout(PathReportTemplate)
                ' The loaded layout can bring its own adapters and connection, so the connection
                ' string is set again after loading.
                SetConnStr()

            End If

        End If

        FillIDs(Adr_IDs)

    End Sub

    Private Sub SetConnStr()
        Me.taWfp_REP_ADR_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.taWfp_REP_ADR_JOURNAL_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

    End Sub

    Private Sub FillIDs(ByVal Adr_IDs As String)
        'Level 1
        Me.taWfp_REP_ADR_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_SEL, Adr_IDs, 0)
        'Level 2
        Me.taWfp_REP_ADR_JOURNAL_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_JOURNAL_SEL, Adr_IDs)

    End Sub

End Class
