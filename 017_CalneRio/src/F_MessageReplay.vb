' A modal dialog for answering a received message. Run stores the message, loads localized strings
' for the title and buttons, calls C_Message.MarkAsRead, shows the dialog and returns whether a
' reply was sent. GetHtmlText fills the HTML template's fields from that stored state, and the
' click handler sends the typed reply on OK.
Imports DevExpress.Utils.Html
Imports DevExpress.XtraEditors

''' <summary>
''' Message senden
''' </summary>
Public Class F_MessageReplay
    Private item As MessageItem
    ''' <summary>
    ''' Stays False unless OK is clicked with non-empty text, so Cancel, closing the window or an
    ''' empty reply all make Run return False.
    ''' </summary>
    Private bolChange As Boolean
    ' Language
    Private colString As Collection

    ''' <summary>
    ''' Message senden
    ''' </summary>
    ''' <returns>true wenn eine neues Item angelegt wurde</returns>
    Public Function Run(pMessageItem As MessageItem) As Boolean
        item = pMessageItem

        ' Keys 142, 157 and 4504 are read back by name later, so each text used must be listed
        ' here.
        colString = MidetorLocCore.C_Loc.LoadColString(0, "142,157,4504", "")
        Text = colString("4504")
        C_Message.MarkAsRead(item.ID, False)
        ShowDialog()
        Return bolChange
    End Function

    ''' <summary>
    ''' Übergabe des Textes an das HTML-Template
    ''' </summary>
    ''' <param name="fieldName">zu übergebender Feldname</param>
    ''' <param name="element">Control</param>
    ''' <returns></returns>
    Protected Overrides Function GetHtmlText(ByVal fieldName As String, ByVal element As DxHtmlElementBase) As String
        ' Before Run sets item, each placeholder shows its own field name.
        If item Is Nothing Then
            Return fieldName
        End If

        Select Case fieldName
            Case "UserName"
                Return item.UserName
            Case "TextDatum"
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

    ''' <summary>
    ''' HTML-Button geclickt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub F_MessageReplay_HtmlElementMouseClick(ByVal sender As Object, ByVal e As DxHtmlElementMouseEventArgs) Handles Me.HtmlElementMouseClick
        ' ParentHasId also catches clicks on elements nested inside the button.
        If Object.Equals(e.ElementId, "btnCancel") OrElse e.ParentHasId("btnCancel") Then
            bolChange = False
            Close()

        ElseIf Object.Equals(e.ElementId, "btnOK") OrElse e.ParentHasId("btnOK") Then
            'Aktion OK
            If meText.Text <> "" Then
                C_Message.ReplayMessage(meText.Text, item.ID)
                bolChange = True
            End If
            Close()
        End If
    End Sub

End Class
