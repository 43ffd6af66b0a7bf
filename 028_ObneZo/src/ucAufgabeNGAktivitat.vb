' Sets localized captions for the user and date columns when loaded at runtime, and LoadData binds
' the grid to the activities of a given task id.
Imports MidetorLocCore

Public Class ucAufgabeNGAktivitat

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        If Not Me.DesignMode Then
            LoadStrings()
        End If
    End Sub

    Private Sub LoadStrings()
        Dim myStrings As Collection = C_Loc.LoadColString(0, "60,62", "")
        ' Keys missing from the returned collection leave the designer caption unchanged.
        If myStrings.Contains("60") Then colUser.Caption = CStr(myStrings("60"))
        If myStrings.Contains("62") Then colDatum.Caption = CStr(myStrings("62"))

    End Sub


    Public Sub LoadData(ByVal pIdAufgabe As Integer)
        gcMain.DataSource = C_AufgabeNG.LoadAktivitat(pIdAufgabe)
    End Sub

End Class
