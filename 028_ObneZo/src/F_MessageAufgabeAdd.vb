Imports DevExpress.XtraEditors

''' <summary>
''' Nachricht zu einer Aufgabe senden: the text goes to the other party of the task
''' (C_Message.AddAufgabeMessage). The form is laid out in code; it has no designer file.
''' </summary>
Public Class F_MessageAufgabeAdd
    Inherits XtraForm

    Private item As MessageAufgabeItem
    Private bolChange As Boolean
    Private ReadOnly lblHeader As New LabelControl With {.AutoSize = False}
    Private ReadOnly meText As New MemoEdit
    Private ReadOnly btnOK As New SimpleButton
    Private ReadOnly btnCancel As New SimpleButton

    Public Sub New()
        Text = "Nachricht$"
        ClientSize = New Size(500, 300)
        StartPosition = FormStartPosition.CenterParent
        lblHeader.SetBounds(12, 12, 476, 40)
        meText.SetBounds(12, 60, 476, 190)
        meText.Properties.MaxLength = 1000
        btnOK.SetBounds(302, 262, 90, 26)
        btnCancel.SetBounds(398, 262, 90, 26)
        btnOK.Text = "OK"
        btnCancel.Text = "Abbrechen$"
        Controls.AddRange({lblHeader, meText, btnOK, btnCancel})
        CancelButton = btnCancel
        AddHandler btnOK.Click, AddressOf btnOK_Click
        AddHandler btnCancel.Click, Sub() Close()
    End Sub

    ''' <summary>
    ''' Nachricht senden
    ''' </summary>
    ''' <returns>true wenn eine Nachricht zur Aufgabe gespeichert wurde</returns>
    Public Function Run(pMessageItem As MessageAufgabeItem) As Boolean
        item = pMessageItem
        bolChange = False

        Dim colString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "142,157,4504", "")
        Text = colString("4504")
        btnOK.Text = colString("142")
        btnCancel.Text = colString("157")
        lblHeader.Text = item.UserName & vbNewLine & item.Text
        ShowDialog()
        Return bolChange
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs)
        ' An empty text sends nothing, and the dialog reports no change.
        If meText.Text <> "" Then
            C_Message.AddAufgabeMessage(meText.Text, item.ID_Aufgabe)
            bolChange = True
        End If
        Close()
    End Sub

End Class
