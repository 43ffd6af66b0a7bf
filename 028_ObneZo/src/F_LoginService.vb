''' <summary>
''' Collects a service user name and password in a modal dialog. Both values arrive by reference,
''' and they are written back only if OK passes the required-field check. Run returns whether that
''' happened.
''' </summary>
Public Class F_LoginService
    Private bolRun As Boolean

    Public Function Run(ByRef Name As String, ByRef Pass As String) As Boolean

        uctUserName.Value = Name
        txtPassword.Value = Pass

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        bolRun = False

        txtPassword.valuePasswordChar = "*"
        ShowDialog()

        ' On cancel, the caller's values stay untouched.
        If bolRun Then
            Name = uctUserName.Value
            Pass = txtPassword.Value
        End If

        Return bolRun
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcService) Then
            Exit Sub
        End If
        bolRun = True
        Me.Close()
    End Sub

    Private Sub F_LoginService_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to the first empty field, so a prefilled name lands on the password.
        If uctUserName.Value = "" Then
            uctUserName.Focus()
        ElseIf txtPassword.Value = "" Then
            txtPassword.Focus()
        End If
    End Sub

    Private Sub F_LoginService_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
