Imports DevExpress.XtraEditors

''' <summary>
''' Reply popup of a message: the chat's latest messages (C_MessageNG.LoadReply, the original always
''' among them) and a box for the answer, sent into the same chat as a reply to the message. Without
''' access to the chat the messages are shown read-only. The form is laid out in code; it has no
''' designer file.
''' </summary>
Public Class F_MessageNGReply
    Inherits XtraForm

    Private _reply As MessageNGReplyItem
    Private ReadOnly lblChat As New LabelControl With {.AutoSize = False}
    Private ReadOnly meMessages As New MemoEdit
    Private ReadOnly meText As New MemoEdit
    Private ReadOnly btnSend As New SimpleButton
    Private ReadOnly btnCancel As New SimpleButton

    Public Sub New()
        Text = "Antworten$"
        ClientSize = New Size(520, 420)
        StartPosition = FormStartPosition.CenterScreen
        lblChat.SetBounds(12, 12, 496, 20)
        meMessages.SetBounds(12, 38, 496, 230)
        meMessages.Properties.ReadOnly = True
        meText.SetBounds(12, 276, 496, 100)
        btnSend.SetBounds(322, 384, 90, 26)
        btnCancel.SetBounds(418, 384, 90, 26)
        btnSend.Text = "Senden$"
        btnCancel.Text = "Abbrechen$"
        Controls.AddRange({lblChat, meMessages, meText, btnSend, btnCancel})
        CancelButton = btnCancel
        AddHandler btnSend.Click, AddressOf btnSend_Click
        AddHandler btnCancel.Click, Sub() Close()
    End Sub

    ''' <summary>
    ''' Shows the reply popup of the message; nothing when the message no longer exists.
    ''' </summary>
    Public Shared Sub Run(pIdMessage As Integer)
        Dim reply = C_MessageNG.LoadReply(pIdMessage)
        If reply Is Nothing Then Exit Sub

        Using frm As New F_MessageNGReply()
            frm.ShowReply(reply)
        End Using
    End Sub

    Private Sub ShowReply(pReply As MessageNGReplyItem)
        _reply = pReply
        lblChat.Text = If(pReply.Chat Is Nothing, "", pReply.Chat.Name)

        Dim sb As New System.Text.StringBuilder
        ' Older messages that are not shown are only counted.
        If pReply.MoreCount > 0 Then sb.AppendLine(String.Format("… {0} weitere Nachrichten$", pReply.MoreCount))
        For Each msg In pReply.Messages
            sb.AppendLine(msg.UserName & "  " & C_MessageNG.FormatDatumLong(msg.Datum))
            sb.AppendLine(msg.Text)
            sb.AppendLine()
        Next
        meMessages.Text = sb.ToString

        ' Without access (or without a chat) the answer can't be sent.
        meText.Enabled = pReply.HasAccess AndAlso pReply.Chat IsNot Nothing
        btnSend.Enabled = meText.Enabled

        C_MessageNG.MarkMessagesRead(pReply.Messages.Select(Function(x) x.Id))
        ShowDialog()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs)
        Dim errText As String = ""
        If C_MessageNG.SendMessage(_reply.Chat, meText.Text, Nothing, errText, _reply.MessageId) Then
            Close()
        ElseIf errText <> "" Then
            LanviVo.C_MssgBox.Meldung("FE-G1-14" & "{" & vbNewLine & errText & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

End Class
