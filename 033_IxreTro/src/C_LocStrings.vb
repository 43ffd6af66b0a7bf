''' <summary>
''' Turns a text key into a display label in German, English or French. GetString upper-cases the
''' key and picks a translation array for that key, ordered German, English, French. It passes the
''' array to LocString, which chooses one entry by the current thread's UI language. Unknown keys
''' return the caller's default, and no state is kept between calls.
''' </summary>
Public Class C_LocStrings

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Passes an empty default, so an unknown key gives an empty string.
    ''' </summary>
    Public Function GetString(pStrKod As String) As String

        Return GetString(pStrKod, "")

    End Function
    ''' <summary>
    ''' pDefValue is returned unchanged when no Case matches. pStrKod must not be Nothing, because
    ''' ToUpper is called on it.
    ''' </summary>
    Public Function GetString(pStrKod As String, pDefValue As String) As String
        Dim mStrRet As String

        mStrRet = pDefValue

        ' Matching ignores case because both sides are upper-case. Labels written in mixed case,
        ' such as "FindMode", are upper-cased with .ToUpper in the Case itself. So "findmode" and
        ' "FINDMODE" both reach the "Modus"/"Mode" entry.
        Select Case pStrKod.ToUpper

            Case "NUMMER"
                ' LocString returns Object, and assigning it to the String mStrRet relies on an
                ' implicit conversion.
                mStrRet = LocString(New String() {"Schlüssel",
                                                  "Key"})

            ' Several keys can share one entry. Here "KURZ" and "SHORT" give the same label, and
            ' the "LANG" case also accepts "LONG_" and "LONG".
            Case "KURZ", "SHORT"
                mStrRet = LocString(New String() {"Kurztext",
                                                  "Short"})

            Case "LANG", "LONG_", "LONG"
                mStrRet = LocString(New String() {"Langtext",
                                                  "Long"})

            Case "BESCHREIBUNG"
                mStrRet = LocString(New String() {"Beschreibung",
                                                  "Description"})

            Case "BEMERKUNG"
                mStrRet = LocString(New String() {"Bemerkung",
                                                  "Notice"})

            ' This entry has three translations. Most others have only German and English, and
            ' LocString pads those to three slots.
            Case "CUT"
                mStrRet = LocString(New String() {"Ausschneiden",
                                                  "Cut",
                                                  "Couper"})

            Case "COPY"
                mStrRet = LocString(New String() {"Kopieren",
                                                  "Copy",
                                                  "Copie"})

            Case "PASTE"
                mStrRet = LocString(New String() {"Einfügen",
                                                  "Paste",
                                                  "Pâte"})

            Case "TOOLTIP"
                mStrRet = LocString(New String() {"Tooltip bearbeiten",
                                                  "Tooltip edit",
                                                  "Tooltip édition"})

            Case "CUST_STRING"
                mStrRet = LocString(New String() {"Text bearbeiten",
                                                  "Text edit",
                                                  "Texte édition"})

            ' Calling .ToUpper on the label lets the key keep its readable mixed-case spelling
            ' while still matching the upper-cased input.
            Case "GridFindPanelSettings".ToUpper
                mStrRet = LocString(New String() {"Filter Einstellungen",
                                                  "Filter Settings"})

            Case "FindPanelBehavior".ToUpper
                mStrRet = LocString(New String() {"Verhalten",
                                                  "Behavior"})

            Case "ParserKind".ToUpper
                mStrRet = LocString(New String() {"Parser Art",
                                                  "Parser Kind"})

            Case "FilterCondition".ToUpper
                mStrRet = LocString(New String() {"Filterkriteria",
                                                  "Filter Condition"})

            Case "Options".ToUpper
                mStrRet = LocString(New String() {"Optionen",
                                                  "Options"})

            Case "AllowFindFilter".ToUpper
                mStrRet = LocString(New String() {"Erlauben suchen Panel",
                                                  "Allow Find Panel"})

            Case "AlwaysVisible".ToUpper
                mStrRet = LocString(New String() {"Immer sichtbar",
                                                  "Always Visible"})

            Case "ClearFind".ToUpper
                mStrRet = LocString(New String() {"Filter löschen beim Schließen",
                                                  "Clear Find Panel on Close"})

            Case "HighlightFindResults".ToUpper
                mStrRet = LocString(New String() {"Ergebnisse markieren",
                                                  "Highlight Find Results"})

            Case "SearchInPreview".ToUpper
                mStrRet = LocString(New String() {"Suche in der Vorschau",
                                                  "Search in Preview"})

            Case "Visibility".ToUpper
                mStrRet = LocString(New String() {"Sichtbarkeit",
                                                  "Visibility"})

            Case "ShowCloseButton".ToUpper
                mStrRet = LocString(New String() {"Schaltfläche Schließen anzeigen",
                                                  "Show Close Button"})


            Case "ShowClearButton".ToUpper
                mStrRet = LocString(New String() {"Schaltfläche Löschen anzeigen",
                                                  "Show Clear Button"})

            Case "ShowFindButton".ToUpper
                mStrRet = LocString(New String() {"Schaltfläche Suchen anzeigen",
                                                  "Show Find Button"})

            Case "ShowNavButtons".ToUpper
                mStrRet = LocString(New String() {"Vorherige / Nächste Schaltflächen anzeigen",
                                                  "Show Prev/Next Buttons"})


            Case "Find".ToUpper
                mStrRet = LocString(New String() {"Suchen",
                                                  "Find"})

            Case "FindDelay".ToUpper
                mStrRet = LocString(New String() {"Verzögern",
                                                  "Delay"})


            Case "FindFilterColumns".ToUpper
                mStrRet = LocString(New String() {"Spalten filtern",
                                                  "Filter Columns"})

            Case "FindMode".ToUpper
                mStrRet = LocString(New String() {"Modus",
                                                  "Mode"})


        End Select

        ' Holds pDefValue unless a Case matched, in which case it holds whatever LocString chose.
        Return mStrRet

    End Function

    ''' <summary>
    ''' Expects index 0 German, index 1 English and index 2 French, and returns the entry for the
    ''' active language.
    ''' </summary>
    Private Function LocString(pStrValue As String()) As Object
        Dim mValue As Object
        Dim mStrLang As String

        mValue = ""

        ' Grows a two-element array to three elements so that index 2 always exists. The added
        ' slot is Nothing, so with a French UI a two-entry key such as "NUMMER" returns Nothing,
        ' not the caller's default. ReDim replaces only this parameter's array, so the caller's
        ' array is left as it was.
        ReDim Preserve pStrValue(2)

        ' Uses only the language part of the culture. For example, de-CH or de-AT both give "de",
        ' which becomes "DE".
        mStrLang = System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName.ToString.ToUpper

        ' This product-name check overrides the UI culture and forces German for any product whose
        ' name contains GALBEVIK, in any letter case.
        If System.Windows.Forms.Application.ProductName.ToUpper.Contains("GALBEVIK") Then mStrLang = "DE"

        ' The value tested here is the one left after the product-name override.
        Select Case mStrLang

            Case "DE"
                mValue = pStrValue(0)

            Case "EN"
                mValue = pStrValue(1)

            Case "FR"
                mValue = pStrValue(2)

            ' Any language other than DE, EN or FR, for example "IT", falls back to the German
            ' entry.
            Case Else

                mValue = pStrValue(0)

        End Select

        Return mValue


    End Function

End Class
