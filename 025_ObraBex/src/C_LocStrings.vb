' Translates a fixed set of grid, find-panel and clipboard-menu keys into German, English or
' French display text. GetString matches the upper-cased key against its cases and passes the
' German, English and, where present, French wording to LocString. LocString chooses one of them
' from the current thread's UI culture. Keys without a case return the caller's default text.
Imports System.Threading

Public Class C_LocStrings
    ''' <summary>
    ''' Uses an empty string as the default, so an unknown key gives "" rather than Nothing.
    ''' </summary>
    Public Shared Function GetString(strKod As String) As String
        Return GetString(strKod, "")
    End Function

    ''' <summary>
    ''' The result starts as defValue and is replaced only when a case matches, so for example
    ''' "unknown" with defValue "X" returns "X".
    ''' </summary>
    Public Shared Function GetString(strKod As String, defValue As String) As String
        GetString = defValue
        ' The key is upper-cased before matching, so "findmode", "FindMode" and "FINDMODE" all hit
        ' the same case; strKod must not be Nothing.
        Select Case strKod.ToUpper
            Case "NUMMER"
                GetString = LocString("Schlüssel", "Key")
            Case "KURZ", "SHORT"
                GetString = LocString("Kurztext", "Short")
            Case "LANG", "LONG_", "LONG"
                GetString = LocString("Langtext", "Long")
            Case "BESCHREIBUNG"
                GetString = LocString("Beschreibung", "Description")
            Case "BEMERKUNG"
                GetString = LocString("Bemerkung", "Notice")

            Case "CUT"
                GetString = LocString("Ausschneiden", "Cut", "Couper")
            Case "COPY"
                GetString = LocString("Kopieren", "Copy", "Copie")
            Case "PASTE"
                GetString = LocString("Einfügen", "Paste", "Pâte")
            Case "TOOLTIP"
                GetString = LocString("Tooltip bearbeiten", "Tooltip edit", "Tooltip édition")
            Case "HELP"
                GetString = LocString("Hilfe", "Help", "Aide")
            Case "CUST_STRING"
                GetString = LocString("Text bearbeiten", "Text edit", "Texte édition")

            ' Labels are written in mixed case and upper-cased so they can be compared with the
            ' upper-cased key.
            Case "GridFindPanelSettings".ToUpper
                GetString = LocString("Filter Einstellungen", "Filter Settings")

            Case "FindPanelBehavior".ToUpper
                GetString = LocString("Verhalten", "Behavior")

            Case "ParserKind".ToUpper
                GetString = LocString("Parser Art", "Parser Kind")

            Case "FilterCondition".ToUpper
                GetString = LocString("Filterkriteria", "Filter Condition")
            Case "Options".ToUpper
                GetString = LocString("Optionen", "Options")
            Case "AllowFindFilter".ToUpper
                GetString = LocString("Erlauben suchen Panel", "Allow Find Panel")

            Case "AlwaysVisible".ToUpper
                GetString = LocString("Immer sichtbar", "Always Visible")
            Case "ClearFind".ToUpper
                GetString = LocString("Filter löschen beim Schließen", "Clear Find Panel on Close")
            Case "HighlightFindResults".ToUpper
                GetString = LocString("Ergebnisse markieren", "Highlight Find Results")
            Case "SearchInPreview".ToUpper
                GetString = LocString("Suche in der Vorschau", "Search in Preview")
            Case "Visibility".ToUpper
                GetString = LocString("Sichtbarkeit", "Visibility")
            Case "ShowCloseButton".ToUpper
                GetString = LocString("Schaltfläche Schließen anzeigen", "Show Close Button")
            Case "ShowClearButton".ToUpper
                GetString = LocString("Schaltfläche Löschen anzeigen", "Show Clear Button")
            Case "ShowFindButton".ToUpper
                GetString = LocString("Schaltfläche Suchen anzeigen", "Show Find Button")
            Case "ShowNavButtons".ToUpper
                GetString = LocString("Vorherige / Nächste Schaltflächen anzeigen", "Show Prev/Next Buttons")
            Case "Find".ToUpper
                GetString = LocString("Suchen", "Find")
            Case "FindDelay".ToUpper
                GetString = LocString("Verzögern", "Delay")
            Case "FindFilterColumns".ToUpper
                GetString = LocString("Spalten filtern", "Filter Columns")
            Case "FindMode".ToUpper
                GetString = LocString("Modus", "Mode")
        End Select
    End Function

    ''' <summary>
    ''' The return type is Object; callers assign it to a String result.
    ''' </summary>
    Private Shared Function LocString(ParamArray pStrValue As String()) As Object
        ' Pads the array to exactly three entries, so a two-argument call such as ("Optionen",
        ' "Options") gets a Nothing French slot instead of failing on index 2.
        ReDim Preserve pStrValue(2)

        ' Only the two-letter language code counts, so "de-AT" and "de-CH" both become "DE".
        Dim pStrLanguage As String = Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName.ToString.ToUpper
        ' Builds whose product name contains GALBEVIK always get German, whatever the user's interface
        ' culture.
        If Application.ProductName.ToUpper.Contains("GALBEVIK") Then
            pStrLanguage = "DE"
        End If

        Select Case pStrLanguage
            Case "DE"
                Return pStrValue(0)
            Case "EN"
                Return pStrValue(1)
            Case "FR"
                ' Entries given without French text fall back to German, so "Options" under a
                ' French UI shows "Optionen", while "CUT" shows "Couper".
                If pStrValue(2) Is Nothing Then Return pStrValue(0)
                Return pStrValue(2)
            ' Any language other than German, English or French also gets German text.
            Case Else
                Return pStrValue(0)
        End Select
    End Function
End Class
