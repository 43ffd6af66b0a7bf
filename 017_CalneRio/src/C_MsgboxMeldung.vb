''' <summary>
''' Shows a yes/no message box for code "SI-GL-22", setting the localized button texts on the shared
''' box first; any other code returns Ok without showing anything.
''' </summary>
Public Class C_MsgboxMeldung

Public Shared Function Show(ByVal Kod As String) As MsgBoxResult

    Select Case Kod
        Case "SI-GL-22"
            Dim cSt = MidetorLocCore.C_Loc.LoadColString(0, "719,882", "")
            LanviVo.C_MssgBox.textYes = cSt("719") ' Ja
            LanviVo.C_MssgBox.textNo = cSt("882") ' Nein
            Return LanviVo.C_MssgBox.Meldung(Kod, LanviVo.ucMssgBoxTyp.JaNein, "", "")

    Case Else
            Return MsgBoxResult.Ok
    End Select
End Function
End Class
