''' <summary>
''' The languages a document can be given in (the program's language codes).
''' </summary>
Public Class C_Language

    Private Shared ReadOnly Languages As String() = {"DE", "FR", "GB", "BG", "SI", "HR", "RS", "BA", "NL", "IT", "PL", "CZ", "SK"}

    ''' <summary>Fills the combo with the language codes and selects the session's language.</summary>
    Public Shared Sub LanguageComboTranslation(pCombo As System.Windows.Forms.ComboBox)
        pCombo.Items.Clear()
        pCombo.Items.AddRange(Languages)
        pCombo.SelectedItem = If(Array.IndexOf(Languages, C_ObneZoGenDLL.Language) >= 0, C_ObneZoGenDLL.Language, "DE")
    End Sub

End Class
