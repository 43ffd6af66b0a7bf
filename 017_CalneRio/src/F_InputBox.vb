''' <summary>
''' Modal text-input dialog: Run fills the caption, prompt and starting value, applies localized
''' strings and mode tweaks chosen by formatText, shows itself, and copies the edited text back only
''' on OK. formatText stays in a field because the key, click and closing handlers read it during
''' ShowDialog.
''' </summary>
Public Class F_InputBox
    Private formatText As String

    Public Function Run(Caption As String, Text As String, ByRef Value As String, _formatText As String) As Boolean
        ' A MaxLength of 0 leaves the editor's own length limit unchanged.
        Return Run(Caption, Text, Value, _formatText, 0)
    End Function

    Public Function Run(Caption As String, Text As String, ByRef Value As String, _formatText As String, MaxLength As Integer) As Boolean
        Me.Text = Caption
        lcText.Text = Text
        txtEdit.Text = Value
        formatText = _formatText

        LanviVo.C_Position.LoadFormDX(Me)

        WfpLocCore.C_Loc.LoadFormStrings(Me)
        Dim col As Collection
        ' The returned collection is keyed by these ids as strings.
        col = WfpLocCore.C_Loc.LoadColString(0, "153,754,157,2868")

        Select Case formatText
            Case "SI-HE-15"
                lcText.Text = (Text & vbNewLine & vbNewLine & col.Item("153") & ":")
                bOK.Text = col.Item("754")
                bCancel.Text = col.Item("157")
            Case "RECHSTORNO"
                bCancel.Enabled = False
        End Select

        ' Tests Me.Text, so an empty Caption gets the localized fallback title.
        If Me.Text = "" Then Me.Text = col.Item("2868")
        If MaxLength > 0 Then txtEdit.Properties.MaxLength = MaxLength

        ' Value is left untouched unless the dialog ends with OK.
        Run = False
        If Me.ShowDialog = DialogResult.OK Then
            Run = True
            Value = txtEdit.Text
        End If
    End Function

    Private Sub txtEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEdit.KeyPress
        Select Case formatText
            Case "FILENAME", "RECHSTORNO"
                Select Case e.KeyChar
                    ' Characters that Windows forbids in file names are swallowed before they
                    ' reach the editor.
                    Case ":", "/", "\", "*", "?", Chr(34), "<", ">", "|"
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        ' Reset on every click so the button always closes the dialog with OK; a failed code check
        ' below holds the dialog open for that click only.
        bOK.DialogResult = DialogResult.OK

        If formatText = "SI-HE-15" Then
            ' Integer sum, not concatenation: 2000 + 10 + 5 expects "2015".
            If txtEdit.Text <> (Today.Year + Today.Month + Today.Day).ToString Then
                LanviVo.C_MssgBox.Meldung("FE-GL-36", LanviVo.ucMssgBoxTyp.Error)
                ' Setting None keeps ShowDialog running after the button's own OK result.
                Me.DialogResult = DialogResult.None
                txtEdit.Focus()
            End If
        End If
    End Sub

    Private Sub F_InputBox_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case formatText
            Case "RECHSTORNO"
                ' With the Cancel button disabled, refusing every close that reports Cancel means
                ' this mode can only be left with OK.
                If sender.dialogresult = DialogResult.Cancel Then e.Cancel = True
        End Select
    End Sub

End Class
