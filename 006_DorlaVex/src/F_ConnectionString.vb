' Shows a modal dialog that collects SQL Server connection settings, builds a connection string
' from them and checks it by test-connecting. Run fills the editors from the caller's values,
' shows the dialog and returns whether OK succeeded; the caller then reads the built string
' through GetConnectionString. Test and OK both go through testConnection, which checks the
' required fields, assembles the string and checks it with C_Data. Only OK, and only when saving
' is not suppressed, also reopens the data connection and saves the string through C_ConnStr.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Public Class F_ConnectionString

    ''' <summary>
    ''' Set True only by a successful OK; Run resets it to False first, so closing the dialog any
    ''' other way makes Run return False.
    ''' </summary>
    Private bolRun As Boolean
    Private _newConnectionString As String = ""
    ''' <summary>
    ''' Passed to ConnStr_Save when saving; only the Boolean constructor sets it, so it stays False
    ''' otherwise.
    ''' </summary>
    Private bolCryptPssword As Boolean
    Private _SaveConnectionToIni As Boolean = True '-- bei Aufruf eines SQL Designers oder ähnliches, keine Speicherung der ConnString.

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal bCryptPssword As Boolean)
        Call Me.New
        bolCryptPssword = bCryptPssword
    End Sub

    <Global.System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property WithoutSaveConnection() As Boolean
        Set(ByVal value As Boolean)
            ' Inverted: setting WithoutSaveConnection True makes OK skip both the reconnect and
            ' the save, while the string is still built and checked.
            _SaveConnectionToIni = Not value
        End Set
    End Property

    Public ReadOnly Property GetConnectionString() As String
        Get
            Return _newConnectionString
        End Get
    End Property

    Public Function Run(ByRef Server As String, ByRef db As String, ByRef AuthWind As Boolean, ByRef User As String, ByRef pass As String) As Boolean
        ' Cleared so that a run with no successful check leaves GetConnectionString empty instead
        ' of holding an earlier run's string.
        _newConnectionString = ""
        teServer.Text = Server
        teDB.Text = db
        ' Setting the radio buttons fires their CheckedChanged handlers; Windows authentication
        ' clears user and password, and the next lines then refill them from the arguments.
        rbAuthWindows.Checked = AuthWind
        rbAuthSQLserver.Checked = Not AuthWind
        teUser.Text = User
        tePassword.Text = pass
        ' MARS starts checked on every run, whatever was chosen last time.
        ceMARS.Checked = True

        bolRun = False
        ' ShowDialog blocks until the form closes, so bolRun holds what the OK handler set.
        Me.ShowDialog()
        Run = bolRun
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler only enables the fields; the Windows handler disables them, so the two must
    ''' stay matched.
    ''' </summary>
    Private Sub rbAuthSQLserver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAuthSQLserver.CheckedChanged
        If rbAuthSQLserver.Checked Then
            teUser.Enabled = True
            tePassword.Enabled = True
        End If
    End Sub

    Private Sub TextEdit4_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teServer.EditValueChanged

    End Sub

    Private Sub rbAuthWindows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAuthWindows.CheckedChanged
        If rbAuthWindows.Checked Then
            teUser.Enabled = False
            tePassword.Enabled = False
            teUser.Text = ""
            tePassword.Text = ""
        End If
    End Sub

    Private Sub bbiTest_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTest.ItemClick
        If testConnection(True) Then
            MsgBox("Successful", vbInformation, "Connection Properties")
        Else
            MsgBox("Unsuccessful", vbCritical, "Connection Properties")
        End If
    End Sub

    Private Sub bbiOK_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        If testConnection(False) Then
            bolRun = True
            Me.Close()
        End If
    End Sub

    Private Function testConnection(ByVal bolOnlyCheck As Boolean) As Boolean

        testConnection = False

        ' The first empty field wins: its label caption is reported and it gets focus. User and
        ' password are required only for SQL Server authentication.
        If teServer.Text = "" Then
            MsgBox("Feld darf nicht leer sein. [" + lcServer.Text + "]", vbCritical, "Connection Properties")
            teServer.Focus()
            Exit Function

        ElseIf teDB.Text = "" Then
            MsgBox("Feld darf nicht leer sein. [" + lcDatabase.Text + "]", vbCritical, "Connection Properties")
            teDB.Focus()
            Exit Function

        ElseIf Not rbAuthWindows.Checked Then

            If teUser.Text = "" Then
                MsgBox("Feld darf nicht leer sein. [" + lcUser.Text + "]", vbCritical, "Connection Properties")
                teUser.Focus()
                Exit Function

            ElseIf tePassword.Text = "" Then
                MsgBox("Feld darf nicht leer sein. [" + lcPassword.Text + "]", vbCritical, "Connection Properties")
                tePassword.Focus()
                Exit Function
            End If
        End If

        ' The parts are joined with semicolons: the server and database pairs, then either
        ' Integrated Security=True or the user and password pairs, then MARS if checked, and
        ' always Encrypt=false last.
        _newConnectionString = C_ConnStr.ConnPair("Data Source", teServer.Text) + ";" + _
                                C_ConnStr.ConnPair("Initial Catalog", teDB.Text) & IIf(rbAuthWindows.Checked, _
                                                                    ";Integrated Security=True", _
                                                                    ";" + C_ConnStr.ConnPair("User ID", teUser.Text) + _
                                                                    ";" + C_ConnStr.ConnPair("Password", tePassword.Text)) & _
                                    If(ceMARS.Checked, _
                                        ";MultipleActiveResultSets=true", "") & _
                                ";Encrypt=false"

        ' ##################################################################################################

        Dim Connection As (Ok As Boolean, ErrorMessage As String) = C_Data.CheckConnectString(_newConnectionString, 30)

        ' ##################################################################################################

        If Connection.Ok = False Then
            ' Cleared on failure, so a string that failed the check is never left for
            ' GetConnectionString.
            _newConnectionString = ""

            MsgBox(Connection.ErrorMessage, vbCritical, "Connection Properties")
            Return False
        End If

        If Not bolOnlyCheck Then

            If _SaveConnectionToIni Then
                ' The old connection is closed before C_Data.Instance gets the new string. If
                ' Instance throws, the message is shown, OK fails and the dialog stays open, and
                ' the string is not saved.
                C_Data.CloseConnection()
                'neue Connection Data
                Try
                    C_Data.Instance(_newConnectionString)
                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical, "Connection Properties")
                    Return False
                End Try
                'neue Connection Data

                If _SaveConnectionToIni Then
                    ' Reached only after Instance succeeded, using the password encryption flag
                    ' from the constructor.
                    C_ConnStr.ConnStr_Save(_newConnectionString, bolCryptPssword)
                End If
            End If

        End If

        ' Also reached by a passing Test, which therefore leaves the built string in place.
        Return True
    End Function

End Class
