''' <summary>
''' Asks for the password of a certificate file or of a protected PDF document. The repository holds
''' no copy of this form; it is written here with the two members its callers use (New(fileName) and
''' Password).
''' </summary>
Public Class F_PDF_Signature_Password
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly tePassword As New DevExpress.XtraEditors.TextEdit
    Private ReadOnly bOK As New DevExpress.XtraEditors.SimpleButton
    Private ReadOnly bCancel As New DevExpress.XtraEditors.SimpleButton

    ''' <param name="fileName">The file the password is for; empty for the open document.</param>
    Public Sub New(fileName As String)
        Text = If(fileName = "", "Password", "Password: " & IO.Path.GetFileName(fileName))
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(300, 70)
        tePassword.SetBounds(10, 10, 280, 20)
        tePassword.UseSystemPasswordChar = True
        bOK.SetBounds(130, 40, 75, 23)
        bOK.Text = "OK"
        bOK.DialogResult = DialogResult.OK
        bCancel.SetBounds(215, 40, 75, 23)
        bCancel.Text = "Abbrechen"
        bCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {tePassword, bOK, bCancel})
        AcceptButton = bOK
        CancelButton = bCancel
    End Sub

    ''' <summary>The password as entered.</summary>
    Public ReadOnly Property Password As String
        Get
            Return tePassword.Text
        End Get
    End Property
End Class
