' Modal confirmation dialog that shows the given message and returns which of the four buttons
' closed it. Each button handler stores its answer and closes the form, and Run returns that
' stored value after ShowDialog ends.
Imports MidetorLocCore

Public Class F_DeleteExtended
    Public Enum Answers
        Yes
        No
        AllYes
        AllNo
    End Enum

    ''' <summary>
    ''' Starts as AllNo, so closing the window without pressing a button returns AllNo.
    ''' </summary>
    Private answer As Answers = Answers.AllNo
    Public Function Run(ByVal text As String) As Answers
        LoadFormStrings(Me)

        peImg.Image = SystemIcons.Exclamation.ToBitmap
        lcMsgText.Text = text
        sbYes.Focus()
        ShowDialog()

        Return answer
    End Function
    Private Sub sbYes_Click(sender As Object, e As EventArgs) Handles sbYes.Click
        answer = Answers.Yes
        Close()
    End Sub
    Private Sub sbNO_Click(sender As Object, e As EventArgs) Handles sbNO.Click
        answer = Answers.No
        Close()
    End Sub
    Private Sub sbYesAll_Click(sender As Object, e As EventArgs) Handles sbYesAll.Click
        answer = Answers.AllYes
        Close()
    End Sub
    Private Sub sbNoAll_Click(sender As Object, e As EventArgs) Handles sbNoAll.Click
        answer = Answers.AllNo
        Close()
    End Sub

    ''' <summary>
    ''' Focus is set again here because the call made before ShowDialog runs while the form is not
    ''' yet visible.
    ''' </summary>
    Private Sub F_DeleteExtended_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        sbYes.Focus()
    End Sub
End Class
