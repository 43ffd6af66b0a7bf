''' <summary>
''' A modal dialog that collects SQL Server connection settings, checks them by actually connecting,
''' and saves them when confirmed. Run loads the caller's values into the fields and blocks in
''' ShowDialog. The Test and OK buttons both call test, which validates the required fields, builds
''' the connection string, closes the current C_Data connection and opens one with the new string.
''' Only OK after a successful test sets bolRun and saves the string, so Run returns True only in
''' that case.
''' </summary>
Public Class F_ConnectionString
    Private bolRun As Boolean
    ''' <summary>
    ''' Passed unchanged to C_ConnStr.ConnStr_Save; stays False unless the second constructor is
    ''' used.
    ''' </summary>
    Private bolCryptPssword As Boolean

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Sub New(ByVal bCryptPssword As Boolean)

        ' Chaining first makes sure the designer controls exist before any field is set.
        Me.New()

        bolCryptPssword = bCryptPssword

    End Sub

    Public Function Run(ByRef Server As String, ByRef db As String, ByRef AuthWind As Boolean, ByRef User As String, ByRef pass As String) As Boolean
        teServer.Text = Server
        teDB.Text = db
        rbAuthWindows.Checked = AuthWind
        rbAuthSQLserver.Checked = Not AuthWind

        ' User and password are assigned after the radio buttons, so if Windows authentication was
        ' selected, its handler has already cleared them. These values then appear in disabled
        ' fields.
        teUser.Text = User
        tePassword.Text = pass

        ceMARS.Checked = True

        ' Reset so that closing the dialog any other way makes Run return False.
        bolRun = False

        Me.ShowDialog()

        Return bolRun
    End Function

    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub rbAuthSQLserver_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAuthSQLserver.CheckedChanged
        ' This only enables the fields; the Windows handler disables and clears them.
        If rbAuthSQLserver.Checked = True Then
            teUser.Enabled = True
            tePassword.Enabled = True
        End If
    End Sub

    Private Sub TextEdit4_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles teServer.EditValueChanged

    End Sub

    Private Sub rbAuthWindows_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAuthWindows.CheckedChanged
        If rbAuthWindows.Checked = True Then
            teUser.Enabled = False
            tePassword.Enabled = False
            teUser.Text = ""
            tePassword.Text = ""
        End If
    End Sub

    Private Sub bbiTest_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTest.ItemClick
        If (test(False)) Then
            MsgBox("Successful", MsgBoxStyle.Information, "Connection Properties")
        Else
            MsgBox("Unsuccessful", MsgBoxStyle.Critical, "Connection Properties")
        End If


    End Sub

    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        If (test(True)) Then
            bolRun = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' User and password are required only for SQL Server authentication. Any empty required field
    ''' returns False without trying to connect.
    ''' </summary>
    Private Function test(ByVal bolSave As Boolean) As Boolean
        Dim bolTest As Boolean = False

        If teServer.Text = "" Then
            MsgBox("Feld darf nicht leer sein. [" & lcServer.Text & "]", MsgBoxStyle.Critical, "Connection Properties")
            teServer.Focus()
            Exit Function
        ElseIf teDB.Text = "" Then
            MsgBox("Feld darf nicht leer sein. [" & lcDatabase.Text & "]", MsgBoxStyle.Critical, "Connection Properties")
            teDB.Focus()
            Exit Function
        ElseIf rbAuthWindows.Checked = False Then
            If teUser.Text = "" Then
                MsgBox("Feld darf nicht leer sein. [" & lcUser.Text & "]", MsgBoxStyle.Critical, "Connection Properties")
                teUser.Focus()
                Exit Function
            ElseIf tePassword.Text = "" Then
                MsgBox("Feld darf nicht leer sein. [" & lcPassword.Text & "]", MsgBoxStyle.Critical, "Connection Properties")
                tePassword.Focus()
                Exit Function
            End If
        End If

        ' With Windows authentication and MARS checked, the ConnPair results for server and
        ' database are followed by ";Integrated
        ' Security=True;MultipleActiveResultSets=true;Encrypt=false".
        Dim strSql As String = C_ConnStr.ConnPair("Data Source", teServer.Text) & ";" &
                                C_ConnStr.ConnPair("Initial Catalog", teDB.Text) &
                                 IIf(rbAuthWindows.Checked, ";Integrated Security=True", ";" &
                                C_ConnStr.ConnPair("User ID", teUser.Text) & ";" &
                                C_ConnStr.ConnPair("Password", tePassword.Text)) &
                                 If(ceMARS.Checked, ";MultipleActiveResultSets=true", "") & ";Encrypt=false"

        ' The previous connection is closed even when the new one then fails.
        C_Data.CloseConnection()
        Dim strErr As String = ""
        Try
            C_Data.Instance(strSql)
            bolTest = True
        Catch ex As Exception
            strErr = ex.Message
        End Try

        ' The Test button passes False, so only OK shows the exception message or saves the
        ' string.
        If bolSave = True Then
            If bolTest = False Then
                MsgBox(strErr, MsgBoxStyle.Critical, "Connection Properties")
            Else
                C_ConnStr.ConnStr_Save(strSql, bolCryptPssword)
            End If
        End If

        test = bolTest

    End Function

End Class
