Imports LanviVo

''' <summary>
''' Written from its only caller (F_A_T_ACL's "new central unit" item; no part held it): asks for the
''' access-level code of a new top-level unit, its short and its long name. The code has one
''' two-digit pair a level (2 to 10 digits), the first pair not "00" and all further pairs "00", as
''' F_A_T_ACL's save checks it; "0300" is unit 03 with two levels. Run returns True on OK and gives
''' back the three texts; on Cancel they stay as they were.
''' </summary>
Public Class F_A_T_ACL_NEW
    Inherits DevExpress.XtraEditors.XtraForm

    Private txtACL As New TextBox With {.Dock = DockStyle.Top, .Name = "txtACL", .MaxLength = 10}
    Private txtKurz As New TextBox With {.Dock = DockStyle.Top, .Name = "txtKurz"}
    Private txtLang As New TextBox With {.Dock = DockStyle.Top, .Name = "txtLang"}
    Private WithEvents btnOK As New DevExpress.XtraEditors.SimpleButton With {.Text = "OK", .Name = "btnOK"}
    Private WithEvents btnAbbrechen As New DevExpress.XtraEditors.SimpleButton With {.Text = "Abbrechen", .Name = "btnAbbrechen", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        pnl.Controls.AddRange(New Control() {btnAbbrechen, btnOK})
        For Each c As Control In New Control() {txtLang, New Label With {.Text = "Lang", .Dock = DockStyle.Top},
                                                 txtKurz, New Label With {.Text = "Kurz", .Dock = DockStyle.Top},
                                                 txtACL, New Label With {.Text = "ACL", .Dock = DockStyle.Top}}
            Me.Controls.Add(c)
        Next
        Me.Controls.Add(pnl)
        Me.Name = "F_A_T_ACL_NEW"
        Me.Text = "ACL"
        Me.Size = New Size(360, 220)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = btnOK
        Me.CancelButton = btnAbbrechen
    End Sub

    Public Function Run(ByRef pACL As String, ByRef pKurz As String, ByRef pLang As String) As Boolean
        txtACL.Text = pACL
        txtKurz.Text = pKurz
        txtLang.Text = pLang
        If Me.ShowDialog() <> DialogResult.OK Then Return False
        pACL = txtACL.Text.Trim
        pKurz = txtKurz.Text.Trim
        pLang = txtLang.Text.Trim
        Return True
    End Function

    ''' <summary>A top-level code: 1 to 5 two-digit pairs, the first not "00", every further pair "00".</summary>
    Public Shared Function IsCentralACL(pACL As String) As Boolean
        If pACL Is Nothing OrElse pACL.Length < 2 OrElse pACL.Length > 10 OrElse pACL.Length Mod 2 <> 0 Then Return False
        If Not pACL.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then Return False
        Return pACL.Substring(0, 2) <> "00" AndAlso pACL.Substring(2).Replace("0", "") = ""
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not IsCentralACL(txtACL.Text.Trim) Then
            C_MssgBox.Meldung("FE-GL-12", ucMssgBoxTyp.Critical, "", "")
            txtACL.Focus()
        ElseIf txtKurz.Text.Trim = "" Then
            txtKurz.Focus()
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
