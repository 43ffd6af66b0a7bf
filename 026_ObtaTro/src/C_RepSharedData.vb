' Holds process-wide report settings as shared state: the connection string, the current user and
' ACL ids, the language and the DPAPI master-password state. InitReportSettings registers custom
' criteria functions and configures DevExpress report scripting and layout loading before reports
' run. SetConnectionString must be called before the connection getters, which either derive a
' report connection string from it or lazily open and reuse one shared SqlConnection until
' CloseSqlConnection drops it.
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Drawing.Internal.Interop
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraReports.Security
Imports ObtaTro.DxReport

Public Class C_RepSharedData
    Private Shared _myConnString As String = ""
    Private Shared _myConnection As Microsoft.Data.SqlClient.SqlConnection = Nothing
    ''' <summary>
    ''' Stays 0 until set; C_Rep.GetReportByTemplate treats only values above zero as overrides.
    ''' </summary>
    Private Shared _ID_ACL As Integer = 0
    Private Shared _ID_USER As Integer = 0
    Private Shared _Language As String = "DE"

    Public Shared Property ID_ACL() As Integer
        Get
            Return _ID_ACL
        End Get
        Set(value As Integer)
            _ID_ACL = value
        End Set
    End Property
    Public Shared Property ID_USER() As Integer
        Get
            Return _ID_USER
        End Get
        Set(value As Integer)
            _ID_USER = value
        End Set
    End Property
    Public Shared Property Language() As String
        Get
            Return _Language
        End Get
        Set(value As String)
            _Language = value
        End Set
    End Property

    ' DPAPI state of the session for the reports: set once after the program has read the master password.
    Public Shared Property DPAPIEnabled As Boolean = False
    Public Shared Property DPAPIMasterPassword As String

    ''' <summary>
    ''' The master password is kept only when DPAPI is enabled; disabling clears it to Nothing.
    ''' </summary>
    Public Shared Sub InitializeDPAPI(pDPAPIEnabled As Boolean, pMasterPassword As String)
        DPAPIEnabled = pDPAPIEnabled
        DPAPIMasterPassword = If(pDPAPIEnabled, pMasterPassword, Nothing)
    End Sub

    ''' <summary>
    ''' Allgemeine Report-Einstellungen vornehmen
    ''' </summary>
    Public Shared Sub InitReportSettings()

        'Register
        DevExpress.Data.Filtering.CriteriaOperator.RegisterCustomFunction(New WfpRoundFunction)  'Wird in Reports verwendet 
        DevExpress.Data.Filtering.CriteriaOperator.RegisterCustomFunction(New WfpRtfZustextFunction) 'Extrahieren der RTF Memochen
        DevExpress.Data.Filtering.CriteriaOperator.RegisterCustomFunction(New WfpRtfVarbinaryFunction) 'Für Extrahieren der RTF Memochen

        ' Lets report scripts run without restrictions from the permission manager.
        DevExpress.XtraReports.Security.ScriptPermissionManager.GlobalInstance = New ScriptPermissionManager(ExecutionMode.Unrestricted)

        ' Permits loading report layouts stored in CodeDom form.
        DevExpress.XtraReports.Configuration.Settings.Default.AllowCodeDomLayoutDeserialization = True

    End Sub

    ''' <summary>
    ''' Setzen der Verbindung zur Datenbank, 
    ''' </summary>
    Public Shared WriteOnly Property SetConnectionString As String
        Set(value As String)
            _myConnString = value
        End Set
    End Property

    Friend Shared ReadOnly Property GetConnectionString As String
        Get
            Return _myConnString
        End Get

    End Property

    Friend Shared ReadOnly Property GetReportConnectionString As String
        Get
            Dim mRes As String = _myConnString
            ' The substring checks are case-sensitive, and Encrypt is prepended last so it comes
            ' first: "Server=s;Database=d" becomes
            ' "Encrypt=false;XpoProvider=MSSqlServer;Server=s;Database=d".
            If mRes.IndexOf("XpoProvider") < 0 Then mRes = "XpoProvider=MSSqlServer;" & mRes
            If mRes.IndexOf("Encrypt") < 0 Then mRes = "Encrypt=false;" & mRes
            Return mRes
        End Get

    End Property

    Friend Shared ReadOnly Property GetSqlConnection As Microsoft.Data.SqlClient.SqlConnection
        Get
            ' A closed or missing connection is disposed and replaced by a newly opened one; if
            ' Open throws, the exception reaches the caller.
            If Not ConnOK() Then
                If _myConnection IsNot Nothing Then _myConnection.Dispose()
                _myConnection = New Microsoft.Data.SqlClient.SqlConnection(_myConnString)
                _myConnection.Open()
            End If
            Return _myConnection
        End Get
    End Property
    Private Shared Function ConnOK() As Boolean
        Dim mRes As Boolean = Not _myConnection Is Nothing AndAlso _myConnection.State = System.Data.ConnectionState.Open
        Return mRes
    End Function

    Public Shared Sub CloseSqlConnection()
        Try
            If Not _myConnection Is Nothing Then
                _myConnection.Close()
                ' ClearAllPools empties the pools of all connections in the process, not only this
                ' one's; errors while closing are swallowed by the Catch below.
                Microsoft.Data.SqlClient.SqlConnection.ClearAllPools()
                _myConnection = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
