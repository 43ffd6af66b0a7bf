Imports WfpLocCore

''' <summary>
''' The culture of the language the program runs in (C_Loc.Language), for forms that set the thread's culture
''' before they load their texts. Written for the build from its callers: no part holds it.
''' </summary>
Friend NotInheritable Class C_Sprache

    ''' <summary>The culture name of C_Loc.Language, e.g. "DE" gives "de-DE"; no language gives German.</summary>
    Friend Shared ReadOnly Property Language As String
        Get
            Select Case C_Loc.Language
                Case "", Nothing : Return "de-DE"
                Case "GB" : Return "en-US"
                Case "FR" : Return "fr"
                Case "SI" : Return "sl-SI"
                Case "RS" : Return "sr-Cyrl-RS"
                Case "BA" : Return "bs-Latn-BA"
                Case "CZ" : Return "cs-CZ"
                Case Else : Return C_Loc.Language.ToLowerInvariant() & "-" & C_Loc.Language
            End Select
        End Get
    End Property

End Class
