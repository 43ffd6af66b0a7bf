Imports DorlaVex

''' <summary>
''' Editor of one mail text (EINST_EMAIL_TEXT row by PROPERTY_NAME: subject and HTML body); no file held it, written
''' from its callers (F_WEB_Benutzer, 028's settings and user forms: Run(key, readOnly[, idUsers])).
''' </summary>
Public Class F_EinstellungenMailText
    Inherits DevExpress.XtraEditors.XtraForm

    Private _key As String
    Private ReadOnly txtSubject As New TextBox With {.Dock = DockStyle.Top, .AccessibleName = "Betreff"}
    Private ReadOnly txtBody As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical, .AccessibleName = "Text"}
    Private ReadOnly btnOK As New Button With {.Text = "Speichern", .Dock = DockStyle.Right}
    Private ReadOnly btnCancel As New Button With {.Text = "Abbrechen", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "E-Mail Text"
        Me.Size = New Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        Dim pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        pnlButtons.Controls.AddRange({btnOK, btnCancel})
        Me.Controls.Add(txtBody)
        Me.Controls.Add(pnlButtons)
        Me.Controls.Add(txtSubject)
        Me.CancelButton = btnCancel
        AddHandler btnOK.Click, AddressOf btnOK_Click
    End Sub

    ''' <summary>Shows the text stored under key; True when it was saved. The table has no user column, so idUsers
    ''' does not narrow the row.</summary>
    Public Function Run(key As String, bolReadOnly As Boolean, Optional idUsers As Integer = 0) As Boolean
        _key = key
        Dim dt As DataTable = C_Data.Table("SELECT MAIL_SUBJECT, MAIL_BODY FROM EINST_EMAIL_TEXT WHERE PROPERTY_NAME = @KEY",
                                           C_Data.ParBindNVarCh("KEY", 40, key))
        If dt.Rows.Count > 0 Then
            txtSubject.Text = dt.Rows(0)("MAIL_SUBJECT").ToString
            If Not IsDBNull(dt.Rows(0)("MAIL_BODY")) Then txtBody.Text = System.Text.Encoding.UTF8.GetString(DirectCast(dt.Rows(0)("MAIL_BODY"), Byte()))
        End If
        txtSubject.ReadOnly = bolReadOnly
        txtBody.ReadOnly = bolReadOnly
        btnOK.Enabled = Not bolReadOnly
        Return Me.ShowDialog() = DialogResult.OK
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs)
        Dim pars() As Microsoft.Data.SqlClient.SqlParameter = {
            C_Data.ParBindNVarCh("KEY", 40, _key),
            C_Data.ParBindNVarCh("SUBJECT", 500, txtSubject.Text),
            C_Data.ParBindVarBinary("BODY", System.Text.Encoding.UTF8.GetBytes(txtBody.Text))}
        If C_Data.Table("SELECT ID FROM EINST_EMAIL_TEXT WHERE PROPERTY_NAME = @KEY", C_Data.ParBindNVarCh("KEY", 40, _key)).Rows.Count > 0 Then
            C_Data.ExecuteSQL("UPDATE EINST_EMAIL_TEXT SET MAIL_SUBJECT = @SUBJECT, MAIL_BODY = @BODY WHERE PROPERTY_NAME = @KEY", pars)
        Else
            C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL_TEXT (PROPERTY_NAME, MAIL_SUBJECT, MAIL_BODY, UNZULASSIG) VALUES (@KEY, @SUBJECT, @BODY, 0)", pars)
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
