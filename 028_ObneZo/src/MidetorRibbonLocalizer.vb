' Bar localizer that swaps six DevExpress bar strings for the application's own texts when the
' language is "DE". It leaves every other id, and every id in other languages, to the base
' localizer.
Imports DevExpress.XtraBars.Localization
Imports MidetorLocCore

Public Class MidetorRibbonLocalizer
    Inherits BarLocalizer

    Private colString As Collection

    Public Sub New()
        ' The six texts are loaded once at construction. The language is checked on every call.
        colString = C_Loc.LoadColString(1, "4652,4653,4654,4655,4656,4657", "")
    End Sub

    Public Overrides Function GetLocalizedString(id As BarString) As String
        Dim text As String

        If C_Loc.Language <> "DE" Then
            text = MyBase.GetLocalizedString(id)
        Else
            ' Each listed BarString value maps to one loaded key; any other id falls through to
            ' the base text.
            Select Case id
                Case CType(114, BarString)
                    text = colString("4654")
                Case CType(111, BarString)
                    text = colString("4652")
                Case CType(117, BarString)
                    text = colString("4655")
                Case CType(124, BarString)
                    text = colString("4653")
                Case CType(120, BarString)
                    text = colString("4656")
                Case CType(119, BarString)
                    text = colString("4657")
                Case Else
                    text = MyBase.GetLocalizedString(id)
            End Select
        End If

        Return text
    End Function

End Class
