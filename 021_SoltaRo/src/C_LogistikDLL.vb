' Holds the logistics library's process-wide settings in shared members: the application kind, the
' acting ids, the connection string and directory paths. Setting either id or the connection
' string re-runs SetReportVariables, which pushes the current values into C_RepSharedData, so each
' of those three setters re-initialises the report settings. GetSqlConnection hands out one shared
' connection that is reopened on demand and dropped by CloseSqlConnection. The option readers go
' through C_Data and turn any error into a default value.
Imports CalbeTra
Imports SoltaRo.DALLogistik
Imports Microsoft.Data.SqlClient
Imports System.DirectoryServices.AccountManagement
Imports GalleZa
Imports ObtaTro

Public Class C_LogistikDLL

    Public Enum AppTyp
        DesktopApp = 1
        Service = 2
        ActionExe = 3
        None = -1
        ''' <summary>
        ''' The name the main program (028 AppMgr) sets: the desktop application.
        ''' </summary>
        ObneZo = DesktopApp
    End Enum

    Public Shared Property ApplicationTyp As AppTyp = AppTyp.None
    ''' <summary>
    ''' Maps the kind to a short name; None and any unlisted value reach the last line and give
    ''' "NG", the same as DesktopApp.
    ''' </summary>
    Public Shared ReadOnly Property ApplicationTypName As String
        Get
            If (ApplicationTyp = AppTyp.DesktopApp) Then Return "NG"
            If (ApplicationTyp = AppTyp.Service) Then Return "SERVICE"
            If (ApplicationTyp = AppTyp.ActionExe) Then Return "ACTION"
            Return "NG"
        End Get
    End Property

    Private Shared _ID_ACL As Integer = 0
    Private Shared _ID_USER As Integer = 0

    '''Nutzer welches die Anwendung gerade nutzt.
    Public Shared Property ID_ACL As Integer
        Get
            Return _ID_ACL
        End Get
        Set(value As Integer)
            _ID_ACL = value
            SetReportVariables()
        End Set
    End Property
    '''Nutzer welcher die Aktion gerade aufruft.
    Public Shared Property ID_USER As Integer
        Get
            Return _ID_USER
        End Get
        Set(value As Integer)
            _ID_USER = value
            SetReportVariables()
        End Set
    End Property
    Public Shared Property DPAPIEnabled As Boolean = False
    Public Shared Property DPAPIMasterPassword As String
    Public Shared Property TemporeryDirectory As String
    Public Shared Property TemplateDirectory As String

    ''' <summary>
    ''' Storing the string also re-runs SetReportVariables, so reports pick it up at once; an
    ''' already open shared connection keeps the old string until it is closed.
    ''' </summary>
    Public Shared WriteOnly Property SetConnectionString() As String
        Set(value As String)
            _myConnString = value
            SetReportVariables()
        End Set
    End Property

    Private Shared _myConnection As SqlConnection = Nothing
    Private Shared _myConnString As String = ""
    Friend Shared ReadOnly Property GetSqlConnection As SqlConnection
        Get
            ' A new connection is built only when none exists or the old one is not Open, for
            ' example Closed or Broken; the old object is disposed first.
            If ConnOK() = False Then
                If Not _myConnection Is Nothing Then _myConnection.Dispose()
                _myConnection = New Microsoft.Data.SqlClient.SqlConnection(_myConnString)
                _myConnection.Open()
            End If
            Return _myConnection
        End Get
    End Property

    Private Shared Function ConnOK() As Boolean
        Dim b As Boolean = (Not _myConnection Is Nothing AndAlso _myConnection.State = ConnectionState.Open)
        Return b
    End Function

    ''' <summary>
    ''' Clearing all pools after closing makes the next GetSqlConnection start with a fresh physical
    ''' connection; an error here is dropped, and the field is then left as it was.
    ''' </summary>
    Public Shared Sub CloseSqlConnection()
        Try
            If Not _myConnection Is Nothing Then
                _myConnection.Close()
                Microsoft.Data.SqlClient.SqlConnection.ClearAllPools()
                _myConnection = Nothing
            End If
        Catch ex As Exception
            'hier kann fehler enstehen
        End Try
    End Sub

    Friend Shared ReadOnly Property GetConnectionString As String
        Get
            Return _myConnString
        End Get
    End Property
    Friend Shared ReadOnly Property GetReportConnectionString As String
        Get
            ' Prefixes the XPO provider key unless the string already names one, e.g.
            ' "Server=a;Database=b" becomes "XpoProvider=MSSqlServer;Server=a;Database=b".
            Return If(InStr(_myConnString, "XpoProvider") = 0, "XpoProvider=MSSqlServer;", "") + _myConnString
        End Get
    End Property

    ''' <summary>
    ''' Reads TEXT_VALUE of the first row the option procedure returns; when no row comes back,
    ''' Rows(0) throws and the caught error leaves the empty string.
    ''' </summary>
    Friend Shared Function OptionenGetText(strTextProperty As String) As String
        Dim listText As String = ""
        Try
            Dim strSQL As String = "midetor_OPTIONEN_SEL"
            Dim par As SqlParameter() = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)}
            Dim tab As DataTable = C_Data.Table(strSQL, par)
            listText = tab.Rows(0).Item("TEXT_VALUE").ToString()
        Catch ex As Exception
            'hier kann fehler enstehen
        End Try
        Return listText
    End Function

    ''' <summary>
    ''' Gives NUMBER_VALUE of the first row, or 0 when there is no row, the column is DBNull or the
    ''' query fails, so a stored 0 looks the same as a missing option.
    ''' </summary>
    Friend Shared Function OptionenGetNumber(strTextProperty As String) As Integer
        Dim intNumber As Integer = 0
        Try
            Dim strSQL As String = "midetor_OPTIONEN_SEL"
            Dim par As SqlParameter() = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)}
            Dim tab As DataTable = C_Data.Table(strSQL, par)
            If tab.Rows.Count > 0 Then
                If Not IsDBNull(tab.Rows(0).Item("NUMBER_VALUE")) Then
                    intNumber = CInt(tab.Rows(0).Item("NUMBER_VALUE"))
                    Exit Try
                End If
            End If
            tab = Nothing
        Catch ex As Exception
            'hier kann fehler enstehen
        End Try
        Return intNumber

    End Function

    ''' <summary>Writes a logistics error to the event log (the source names the job); a failing log is ignored.</summary>
    Friend Shared Sub ErrorWrite(strMessage As String, strSource As String)
        Try
            c_eventLog.LogError(strSource & ": " & strMessage)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' InitReportSettings runs last, after both ids and the connection string have been copied
    ''' over.
    ''' </summary>
    Private Shared Sub SetReportVariables()
        'ID_ACL und ID_USER setzen (fuer neue Anwendung
        C_RepSharedData.ID_USER = ID_USER
        C_RepSharedData.ID_ACL = ID_ACL

        'Für die Berichte
        C_RepSharedData.SetConnectionString = GetConnectionString
        C_RepSharedData.InitReportSettings()
    End Sub

End Class
