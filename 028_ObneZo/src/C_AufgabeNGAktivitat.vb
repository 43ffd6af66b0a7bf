' Builds a German activity text from a task-activity type and optional arguments, then stores it
' as an activity entry for a task. Write passes the text, task id, current user id and the type as
' an integer to C_AufgabeNGData.InsertAktivitat.
Imports LanviVo

Public Class C_AufgabeNGAktivitat
    ''' <summary>
    ''' Generiert einen Aktivitätstext abhängig vom Typ
    ''' </summary>
    Public Shared Function GetText(pTyp As AufgabeNGAktivitatTyp, ParamArray pArgs As Object()) As String
        Select Case pTyp
            Case AufgabeNGAktivitatTyp.Create
                Return "Aufgabe erstellt"
            Case AufgabeNGAktivitatTyp.Update
                Return String.Format("Aufgabe geändert")
            Case AufgabeNGAktivitatTyp.StatusChange
                ' The argument array serves as the format arguments, so at least two are required:
                ' "Offen", "Erledigt" gives "Status geändert: Offen → Erledigt".
                Return String.Format("Status geändert: {0} → {1}", pArgs)
            Case AufgabeNGAktivitatTyp.PriorityChange
                Return String.Format("Priorität geändert: {0} → {1}", pArgs)
            Case AufgabeNGAktivitatTyp.NoticeAdd
                Return "Notiz hinzugefügt"
            Case AufgabeNGAktivitatTyp.NoticeUpdate
                Return "Notiz geändert"
            Case AufgabeNGAktivitatTyp.NoticeDelete
                Return "Notiz gelöscht"
            Case AufgabeNGAktivitatTyp.AttachmentAdd
                Return String.Format("Anhang hinzugefügt: {0}", pArgs)
            Case AufgabeNGAktivitatTyp.AttachmentDelete
                Return String.Format("Anhang gelöscht: {0}", pArgs)
            Case AufgabeNGAktivitatTyp.Message
                Return "Nachricht gesendet"
            Case Else
                ' Types without their own case fall back to the enum member's name.
                Return pTyp.ToString()
        End Select
    End Function

    Friend Shared Sub Write(pIdAufgabe As Integer, pTyp As AufgabeNGAktivitatTyp, ParamArray pArgs As Object())
        C_AufgabeNGData.InsertAktivitat(pIdAufgabe, C_SharedData.ID_User, CInt(pTyp), GetText(pTyp, pArgs))
    End Sub
End Class
