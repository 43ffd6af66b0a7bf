' Part of the user control that reads the selected HabArt from lHabArt and re-enables buttons when
' xtcHabdaten is clicked.
Partial Public Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

#Region "Private Felder"

#End Region

    ''' <summary>
    ''' Takes the Tag of the first checked lHabArt entry as an integer, and returns 0 if none is
    ''' checked.
    ''' </summary>
    Private Function GetSelectedHabArt()
        Dim HabArt = 0
        For i = 0 To lHabArt.Count - 1
            If lHabArt(i).Checked Then
                HabArt = CInt(lHabArt(i).Tag)
                Exit For
            End If
        Next
        Return HabArt
    End Function

    Private Sub xtcHabdaten_Click(sender As Object, e As EventArgs) Handles xtcHabdaten.Click
        ' Only acts while bbiSpeichern is disabled.
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If

    End Sub


End Class
