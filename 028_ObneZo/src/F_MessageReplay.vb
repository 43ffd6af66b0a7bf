' A dialog that shows one message in an HTML-templated DevExpress form and lets the user reply.
' Run stores the message, loads localized strings, calls C_Message.MarkAsRead and then blocks in
' ShowDialog. GetHtmlText fills the template's bound fields from that state, and the click handler
' sets the flag that Run returns. Run returns True only after a non-empty reply was sent.
Imports DevExpress.Utils.Html
Imports DevExpress.XtraEditors

Public Class F_MessageReplay
    Inherits DevExpress.XtraEditors.DirectXForm

    Dim item As MessageItem

    Dim bolChange As Boolean

    ''' <summary>
    ''' Filled in Run before ShowDialog, so GetHtmlText depends on Run being called first.
    ''' </summary>
    Dim colString As Microsoft.VisualBasic.Collection

    Public Function Run(pMessageItem As MessageItem) As Boolean

        Me.item = pMessageItem

        ' Loads the three keys used here: the caption and the two button labels.
        colString = MidetorLocCore.C_Loc.LoadColString(0, "142,157,4504", "")
        Me.Text = colString("4504") 'Message

        C_Message.MarkAsRead(item.ID, False)

        MyBase.ShowDialog()

        Return bolChange

    End Function

    Protected Overrides Function GetHtmlText(fieldName As String, element As DxHtmlElementBase) As String
        ' Before Run sets the message, every field shows its own name.
        If item Is Nothing Then
            Return fieldName
        End If

        Select Case fieldName

            Case "UserName"
                Return item.UserName

            Case "TextDatum"
                ' Day.month.year with 24-hour time.
                Return item.Datum.ToString("dd.MM.yyyy HH:mm")

            Case "TextMsg"
                Return item.Text

            Case "ButtonOK"
                Return colString("142")
            Case "ButtonCancel"
                Return colString("157")


            Case Else
                Return MyBase.GetHtmlText(fieldName, element)
        End Select
    End Function


    Private Sub F_MessageReplay_HtmlElementMouseClick(sender As Object, e As DxHtmlElementMouseEventArgs) Handles Me.HtmlElementMouseClick


        ' Clicks can land on a child element of a button, so the parent id is checked as well.
        If Object.Equals(e.ElementId, "btnCancel") OrElse e.ParentHasId("btnCancel") Then
            bolChange = False
            Me.Close()
        ElseIf Object.Equals(e.ElementId, "btnOK") OrElse e.ParentHasId("btnOK") Then
            ' An empty reply sends nothing, and OK then returns False.
            If Not meText.Text = "" Then
                ' Sends the reply text against the original message id.
                C_Message.ReplayMessage(meText.Text, item.ID)
                bolChange = True
            End If

            Me.Close()
        End If


    End Sub


End Class
