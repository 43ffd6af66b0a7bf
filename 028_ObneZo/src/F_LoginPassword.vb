' Lets a user change their password in a modal dialog. Run loads the user's short name and whether
' a stored password exists, restores the form layout under that user's ID, shows the dialog, and
' returns bolChange. The OK handler checks the old password against the stored hash unless the
' user has none yet. It then rejects reuse and a mismatched confirmation, checks strength, and
' writes an Argon2 hash. UserID and bolChange carry state from Run into the event handlers.
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo

Public Class F_LoginPassword
    Private UserID As Integer
    Private bolChange As Boolean = False

    Public Function Run(ID_User As Integer) As Boolean

        C_Loc.LoadFormStrings(Me, True)

        txtOldPassword.valuePasswordChar = "*"
        txtNewPassword.valuePasswordChar = "*"
        txtNew2Password.valuePasswordChar = "*"

        Dim tab As DataTable
        tab = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindInt32("ID_USERS", ID_User)})
        ' A non-zero row count converts to True; with no row, UserID stays 0 and the name stays
        ' empty.
        If tab.Rows.Count Then
            uctUserName.Value = tab.Rows(0)("KURZ").ToString
            UserID = ID_User
            ' A NULL stored password locks the old-password field, so OK later skips verifying it.
            txtOldPassword.ValueLock = IsDBNull((tab.Rows(0)("PASSWORD")))

        End If
        tab = Nothing

        ' The shared user ID is swapped briefly so the layout loads under the edited user's ID,
        ' then restored.
        Dim Hold As Integer = C_SharedData.ID_User ' sichern

        C_SharedData.ID_User = UserID
        C_Position.LoadFormDX(Me)
        C_SharedData.ID_User = Hold
        ShowDialog()

        Return bolChange
    End Function

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click

        If C_Layout.RequiredCheckDX("", gcLogin) = False Then
            Exit Sub
        End If

        Dim tab As DataTable
        Dim NewPassword As String

        If Not txtOldPassword.ValueLock Then

            tab = C_Data.Table("wfp_USERS_SEL", {C_Data.ParBindID("ID_USERS", UserID)})
            If (tab.Rows.Count = 1) Then
                Dim PasswordHash As String = tab.Rows(0)("PASSWORD").ToString
                ' Prefixing "0" turns an empty or NULL version into 0, while "2" becomes "02" and
                ' parses as 2.
                If Not C_PasswordHasher.CheckPassword(uctUserName.Value, txtOldPassword.Value, PasswordHash, CInt("0" & tab.Rows(0)("PASSWORD_VERSION").ToString)).IsValid Then
                    C_MssgBox.Meldung("FE-PW-01", ucMssgBoxTyp.Critical, "", "")
                    txtOldPassword.Value = ""
                    txtNewPassword.Value = ""
                    txtNew2Password.Value = ""
                    txtOldPassword.Focus()
                    Exit Sub
                End If
            End If
            tab = Nothing

        End If

        ' Runs only after the old password is verified or locked.
        If txtNewPassword.Value = txtOldPassword.Value Then
            C_MssgBox.Meldung("FE-PW-02", ucMssgBoxTyp.Critical, "", "")
            txtNewPassword.Value = ""
            txtNew2Password.Value = ""
            txtNewPassword.Focus()
            Exit Sub
        End If

        If txtNewPassword.Value <> txtNew2Password.Value Then
            C_MssgBox.Meldung("FE-PW-03", ucMssgBoxTyp.Critical, "", "")
            txtNew2Password.Value = ""
            txtNew2Password.Focus()
            Exit Sub
        End If

        If Not C_Password.CheckPasswordStrength(txtNewPassword.Value) Then
            txtNewPassword.Focus()
            Exit Sub
        End If

        NewPassword = C_PasswordHasher.HashPasswordArgon2(txtNewPassword.Value)

        ' Version 2 is stored with the Argon2 hash so later checks select the matching
        ' verification.
        C_Data.ExecuteSQL("UPDATE USERS SET DATUM_ANDERUNG_PSW = GETDATE(), PASSWORD =@NEW_PSW, PASSWORD_VERSION=@NEW_VERSION WHERE ID=@USER_ID",
                          C_Data.ParBindNVarCh("NEW_PSW", NewPassword.Length, NewPassword),
                          C_Data.ParBindInt32("NEW_VERSION", 2),
                          C_Data.ParBindInt32("USER_ID", UserID))

        ' Run returns this flag after ShowDialog ends.
        bolChange = True
        C_MssgBox.Meldung("IN-PW-01", ucMssgBoxTyp.Information, "", "")
        Me.Close()

    End Sub

    Private Sub F_LoginPassword_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Mirrors Run, saving the layout under the edited user's ID and then restoring the shared
        ' value.
        Dim Hold As Integer = C_SharedData.ID_User ' sichern

        C_SharedData.ID_User = UserID
        C_Position.SaveFormDX(Me)
        C_SharedData.ID_User = Hold
    End Sub

    Private Sub F_LoginPassword_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Hold As Integer = C_SharedData.ID_User ' sichern

        C_SharedData.ID_User = UserID
        C_SharedData.ID_User = Hold

        txtOldPassword.Focus()
    End Sub

End Class
