' Written for the build from its callers (F_Main_Ribb's message button, MessageManagerNG's chat button): the
' messenger window over C_MessageNG; no part held it. Left the chats (direct, then group chats), right the
' messages of the chosen chat (read when shown), below a text box and a send button.
Imports LanviVo

Public Class F_MessageNG
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly lbChats As New ListBox With {.Dock = DockStyle.Left, .Width = 240}
    Private ReadOnly tbMessages As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Private ReadOnly tbText As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True}
    Private ReadOnly btnSend As New Button With {.Dock = DockStyle.Right, .Width = 100, .Text = "Senden"}
    Private _chats As New List(Of MessageNGChatItem)

    Public Sub New()
        Me.Text = "Nachrichten"
        Me.Size = New Drawing.Size(900, 600)
        Dim pnlSend As New Panel With {.Dock = DockStyle.Bottom, .Height = 70}
        pnlSend.Controls.Add(tbText)
        pnlSend.Controls.Add(btnSend)
        Me.Controls.Add(tbMessages)
        Me.Controls.Add(pnlSend)
        Me.Controls.Add(lbChats)
        AddHandler lbChats.SelectedIndexChanged, Sub() ShowChat()
        AddHandler btnSend.Click, Sub() Send()
    End Sub

    ''' <summary>
    ''' Shows the window modally with pChat chosen (Nothing: the first chat).
    ''' </summary>
    Public Sub Run(ByVal pChat As MessageNGChatItem)
        _chats = C_MessageNG.LoadDirectChats()
        _chats.AddRange(C_MessageNG.LoadGroupChats())
        lbChats.Items.Clear()
        For Each c In _chats
            lbChats.Items.Add(c.Name & If(c.UnreadCount > 0, " (" & c.UnreadCount & ")", ""))
        Next
        Dim idx As Integer = If(pChat Is Nothing, 0, _chats.FindIndex(Function(c) c.Key = pChat.Key))
        If idx < 0 AndAlso pChat IsNot Nothing Then
            _chats.Insert(0, pChat)
            lbChats.Items.Insert(0, pChat.Name)
            idx = 0
        End If
        If lbChats.Items.Count > 0 Then lbChats.SelectedIndex = idx
        Me.ShowDialog()
    End Sub

    Private ReadOnly Property SelectedChat As MessageNGChatItem
        Get
            Return If(lbChats.SelectedIndex < 0, Nothing, _chats(lbChats.SelectedIndex))
        End Get
    End Property

    Private Sub ShowChat()
        If SelectedChat Is Nothing Then Exit Sub
        Dim sb As New Text.StringBuilder
        For Each m In C_MessageNG.LoadMessages(SelectedChat)
            sb.AppendLine(C_MessageNG.FormatDatumLong(m.Datum) & "  " & m.UserName)
            sb.AppendLine(m.Text)
            sb.AppendLine()
        Next
        tbMessages.Text = sb.ToString
        C_MessageNG.MarkChatRead(SelectedChat)
    End Sub

    Private Sub Send()
        If SelectedChat Is Nothing OrElse tbText.Text.Trim = "" Then Exit Sub
        Dim errText As String = ""
        If C_MessageNG.SendMessage(SelectedChat, tbText.Text, New List(Of MessageNGPendingFile), errText) Then
            tbText.Clear()
            ShowChat()
        ElseIf errText <> "" Then
            C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & errText & "}", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

End Class
