' Written from its callers (028's F_Einstellungen: the logistics mail texts; F_BenutzerN: a user's signature): no file
' of the repository held F_EinstellungenMailText. The subject and HTML text of one EINST_EMAIL_TEXT row (by
' PROPERTY_NAME, and ID_USERS for a user's own text), edited and saved; read-only shows them only.
Imports System.Windows.Forms
Imports DorlaVex

''' <summary>
''' Edits the subject and HTML body of one EINST_EMAIL_TEXT row, chosen by property name and by user
''' id, where 0 means the row has no user. Run loads the row into the two text boxes, applies the
''' read-only state and shows the dialog modally. Saving writes the boxes back, updating the row if
''' it exists and inserting it otherwise.
''' </summary>
Public Class F_EinstellungenMailText
    Inherits Form

    Private _key As String
    Private _idUsers As Integer
    Private ReadOnly txtSubject As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly txtBody As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Both}
    Private WithEvents bSave As New Button With {.Text = "Speichern", .Dock = DockStyle.Right}
    Private WithEvents bCancel As New Button With {.Text = "Abbrechen", .Dock = DockStyle.Right}

    Public Sub New()
        Me.Size = New Drawing.Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        Dim pnlButtons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        pnlButtons.Controls.AddRange({bCancel, bSave})
        ' The fill box is added first so that the subject box and the button panel, added later,
        ' claim their edges before it takes the remaining space.
        Controls.Add(txtBody)
        Controls.Add(pnlButtons)
        Controls.Add(txtSubject)
        Me.CancelButton = bCancel
    End Sub

    Public Sub Run(pKey As String, pReadOnly As Boolean, Optional pIdUsers As Integer = 0)
        _key = pKey
        _idUsers = pIdUsers
        Me.Text = pKey
        ' ISNULL lets an id of 0 match a row whose ID_USERS is NULL. With no row found, both boxes
        ' stay empty.
        Dim dt As DataTable = C_Data.Table("SELECT MAIL_SUBJECT, MAIL_BODY FROM EINST_EMAIL_TEXT WHERE PROPERTY_NAME = @KEY AND ISNULL(ID_USERS, 0) = @ID_USERS",
                                           {C_Data.ParBindNVarCh("KEY", 40, pKey), C_Data.ParBindInt32("ID_USERS", pIdUsers)})
        If dt.Rows.Count > 0 Then
            txtSubject.Text = dt.Rows(0)("MAIL_SUBJECT").ToString
            ' The body is stored as UTF-8 bytes, and a NULL body leaves the box empty.
            If Not IsDBNull(dt.Rows(0)("MAIL_BODY")) Then txtBody.Text = System.Text.Encoding.UTF8.GetString(DirectCast(dt.Rows(0)("MAIL_BODY"), Byte()))
        End If
        txtSubject.ReadOnly = pReadOnly
        txtBody.ReadOnly = pReadOnly
        bSave.Enabled = Not pReadOnly
        Me.ShowDialog()
    End Sub

    Private Sub bSave_Click(sender As Object, e As EventArgs) Handles bSave.Click
        ' A lambda gives each query its own new parameter objects, since one SqlParameter cannot
        ' belong to two commands' collections.
        Dim pars = Function() New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindNVarCh("KEY", 40, _key), C_Data.ParBindInt32("ID_USERS", _idUsers),
                                                                           C_Data.ParBindNVarCh("SUBJECT", 500, txtSubject.Text),
                                                                           C_Data.ParBindVarBinary("BODY", System.Text.Encoding.UTF8.GetBytes(txtBody.Text))}
        If C_Data.Table("SELECT ID FROM EINST_EMAIL_TEXT WHERE PROPERTY_NAME = @KEY AND ISNULL(ID_USERS, 0) = @ID_USERS", pars()).Rows.Count > 0 Then
            C_Data.ExecuteSQL("UPDATE EINST_EMAIL_TEXT SET MAIL_SUBJECT = @SUBJECT, MAIL_BODY = @BODY WHERE PROPERTY_NAME = @KEY AND ISNULL(ID_USERS, 0) = @ID_USERS", pars())
        Else
            ' NULLIF stores 0 as NULL, which the ISNULL lookups match again on the next load or
            ' save.
            C_Data.ExecuteSQL("INSERT INTO EINST_EMAIL_TEXT (PROPERTY_NAME, ID_USERS, MAIL_SUBJECT, MAIL_BODY) VALUES (@KEY, NULLIF(@ID_USERS, 0), @SUBJECT, @BODY)", pars())
        End If
        Me.Close()
    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click
        Me.Close()
    End Sub

End Class
