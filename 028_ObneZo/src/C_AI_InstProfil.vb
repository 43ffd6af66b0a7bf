' Builds a Markdown-style text about this installation's master data so that an assistant gets the
' codes that are actually allowed, and can mirror that text into a knowledge article. Build keys a
' shared cache on the current day and language and calls BuildInternal only when that key changes.
' BuildInternal queries the lookup tables through C_AI_Dal.QueryTable and appends its sections in
' a fixed order: code lists, class ranges, non-norm strength classes, recent volumes and ambiguous
' terms. Query failures are caught and only leave the affected section out, and Wert and Zahl turn
' missing columns or DBNull into "" and 0.
Imports MidetorLocCore

''' <summary>
''' Wissensartikel der Kategorie "Installation" – automatisch aus den Stammdaten dieser Installation
''' erzeugt.
''' 
''' Er hält nur reine Stammdaten-Fakten fest:
'''
'''   1) Wertelisten – die von diesem Installationsbetreiber freigegebenen Kürzel, direkt aus den
'''      Stammtabellen.
'''   2) Normabweichungen – Stärkeklassen, die nicht zur Branchennorm gehören, aber von
'''      diesem Installationsbetreiber ergänzt wurden.
'''   3) Belegung – Mengen in Festmetern (Sortimente, Güte-, Stärkeklassen) der letzten Jahre.
'''   4) Mehrdeutige Gruppenbegriffe – Begriffe, die auf mehrere Kürzel passen.
''' </summary>
Public Class C_AI_InstProfil

    ''' <summary>
    ''' Every member is Shared, and the private constructor keeps the class from being instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Passed as the timeout argument to every C_AI_Dal.QueryTable call in this class.
    ''' </summary>
    Private Const SQL_TIMEOUT As Integer = 15
    ''' <summary>
    ''' Used both in the DATEADD filter of BelegungZeile and in the heading of AppendBelegung, so
    ''' the stated period and the queried period always match.
    ''' </summary>
    Private Const STATS_JAHRE As Integer = 3

    ''' <summary>
    ''' Fixed key passed to SaveGeneriert on every mirroring, so every call writes under the same
    ''' article key.
    ''' </summary>
    Private Const ARTIKEL_KEY As String = "INST_STAMMDATEN"
    Private Const ARTIKEL_TAGS As String = "Stammdaten,Kürzel,Codes,Holzart,Holzsorte,Sortiment," &
                                           "Güteklasse,Stärkeklasse,Mengeneinheit,Rolle,Installation"

    ' Stärkeklassen nach der Branchennorm: Alles darüber ist eine Normabweichung dieser Installation.
    Private Shared ReadOnly NormStaerkeklassen As String() = {"0", "1a", "1b", "2a", "2b",
                                                              "3a", "3b", "4", "5", "6"}

    ' Begriffe, die offenkundig auf mehrere Kürzel passen können. Die tatsächliche Mehrdeutigkeit
    ' in dieser Installation ergibt sich aus den Stammdaten und wird aus den Treffern berechnet,
    ' nicht aus dieser Kandidatenliste allein.
    Private Shared ReadOnly MehrdeutigKandidaten As String() = {
        "Buche", "Kiefer", "Eiche", "Ahorn", "Fichte", "Tanne", "Laubholz", "Nadelholz"}

    ''' <summary>
    ''' Shared cache state: m_Cached holds the last built text and m_CacheKey holds the key it was
    ''' built for; Build and Reset are the only writers.
    ''' </summary>
    Private Shared m_Cached As String = Nothing
    Private Shared m_CacheKey As String = Nothing

    ''' <summary>
    ''' Verwirft den Cache.
    ''' </summary>
    Public Shared Sub Reset()
        ' Clearing both values makes the next Build query the database again, even on the same day
        ' with the same language.
        m_Cached = Nothing
        m_CacheKey = Nothing
    End Sub

    ''' <summary>
    ''' Liefert den Installationsprofil-Text; baut ihn nur bei Schlüsselwechsel erneut auf.
    ''' </summary>
    Public Shared Function Build() As String
        ' The key has the form "yyyy-MM-dd|language", and a Nothing language counts as "DE", so a
        ' new day or a language switch invalidates the cache.
        Dim key = Date.Today.ToString("yyyy-MM-dd") & "|" & If(C_Loc.Language, "DE")
        ' An empty result is cached too, because only Nothing marks a missing cache, so an
        ' installation without master data is not queried again until the key changes.
        If m_Cached IsNot Nothing AndAlso m_CacheKey = key Then Return m_Cached
        Dim text = BuildInternal()
        m_Cached = text
        m_CacheKey = key
        Return text
    End Function

    ''' <summary>
    ''' Liefert den Text (ggf. aus dem Cache) und spiegelt ihn als Wissensartikel in die Datenbank
    ''' (SaveGeneriert).
    ''' </summary>
    Public Shared Sub ArtikelAktualisieren()
        ' Uses the cached text where possible, so repeated calls on the same day do not query the
        ' lookup tables again.
        ArtikelSpiegeln(Build())
    End Sub

    Private Shared Sub ArtikelSpiegeln(pText As String)
        ' An empty profile, meaning no master data was found, is not written as an article.
        If String.IsNullOrWhiteSpace(pText) Then Return
        Try
            Const titel = "Automatisch erzeugt: Stammdaten dieser Installation"
            Const info = "> Dieser Artikel wird vom Programm aus den Stammdaten erzeugt und bei " &
                         "Änderungen überschrieben. Er zeigt, welche Kürzel der Assistent bei jeder " &
                         "Frage mitbekommt. Eigene Ergänzungen bitte in einem anderen Artikel festhalten." &
                         vbCrLf & vbCrLf
            ' The fixed note is placed in front of the generated text, and the whole string is
            ' saved under the constant key and tags.
            C_AI_Knowledge.SaveGeneriert(ARTIKEL_KEY, titel, ARTIKEL_TAGS, info & pText)
        Catch ex As Exception
            ' Der Artikel ist abgeleitet – ein Fehler beim Spiegeln darf das nicht behindern.
        End Try
    End Sub

    Private Shared Function BuildInternal() As String
        Dim sb As New Text.StringBuilder()

        ' Each list is a comma-separated string of backticked codes, or "" when the table is empty
        ' or the query fails.
        Dim sortimente = CodeListe("T_HOLZSORTE")
        Dim holzarten = CodeListe("T_HOLZART")
        Dim gkls = CodeListe("T_GKL")
        ' Strength classes are listed without long texts, because CodeListe selects NULL for LANG
        ' when pMitLang is False.
        Dim stkls = CodeListe("T_STKL", pMitLang:=False)
        Dim me_ = CodeListe("T_ME")
        Dim rollen = RollenListe()

        ' The units list is not part of this check, so an installation with only units still gets
        ' an empty profile.
        If sortimente = "" AndAlso holzarten = "" AndAlso gkls = "" AndAlso
           stkls = "" AndAlso rollen = "" Then Return ""

        sb.AppendLine("=== Stammdaten dieser Installation (beim Start aus der Datenbank gelesen) ===")
        sb.AppendLine()
        sb.AppendLine("Diese Listen sind für Filter und SQL **maßgeblich**. Kürzel aus Normwerken, " &
                      "Handbüchern oder Wissensartikeln (z.B. den ÖHU-Artikeln) NIEMALS abtippen – sie " &
                      "weichen ab. Ist ein vom Benutzer genannter Begriff hier nicht zu finden, " &
                      "nachfragen statt raten.")
        sb.AppendLine()

        AppendZeile(sb, "Sortimente (`T_HOLZSORTE`)", sortimente)
        AppendZeile(sb, "Holzarten (`T_HOLZART`)", holzarten)
        AppendZeile(sb, "Güteklassen (`T_GKL`)", gkls)
        AppendZeile(sb, "Stärkeklassen (`T_STKL`)", stkls)
        AppendZeile(sb, "Mengeneinheiten (`T_ME`)", me_)
        AppendZeile(sb, "Rollen (`T_KAT_ADRESS`)", rollen)

        ' The range hints come straight after the code lists they refer to.
        AppendKlassenBereiche(sb)

        AppendNormAbweichung(sb)
        AppendBelegung(sb)

        ' The species list is only used to decide whether anything needs checking;
        ' AppendMehrdeutig reads T_HOLZART again to get the long texts.
        AppendMehrdeutig(sb, holzarten)

        Return sb.ToString()
    End Function

    Private Shared Sub AppendKlassenBereiche(pSb As Text.StringBuilder)
        Dim gkBereich = GueteklassenBereiche()
        Dim skGruppen = StaerkeklassenGruppen()
        ' The explanatory paragraph is written only if at least one of the two range lists
        ' produced something.
        If gkBereich <> "" OrElse skGruppen <> "" Then
            pSb.AppendLine(
                "**Klassen sind Bereiche, keine Einzelwerte.** Fragt der Benutzer nach einer Güte- " &
                "oder Stärkeklasse, immer ALLE Kürzel des Bereichs in den Filter nehmen (SQL: `IN (...)`), " &
                "sonst fehlen Mengen. Nenne in der Antwort den Bereich, nicht die Einzelkürzel.")
            pSb.AppendLine()
            If gkBereich <> "" Then pSb.AppendLine("- Güteklassen: " & gkBereich)
            If skGruppen <> "" Then pSb.AppendLine("- Stärkeklassen je Hauptklasse: " & skGruppen)
            pSb.AppendLine()
        End If
    End Sub

    ' Güteklasse-Reihen: Einzelbuchstaben ranken nach der Buchstaben-Reihenfolge.
    ' Für jedes mehrbuchstabige Kürzel (z.B. "AB") wird der Bereich vom kleinsten bis zum größten
    ' Buchstaben genannt, wenn mehr als eine Klasse in diesen Bereich fällt. Das beschreibt den
    ' Filter (WHERE KURZ IN ...), nicht fachliche Eigenschaften – daher sicher als Stammdatenfakt.
    Private Shared Function GueteklassenBereiche() As String
        Try
            Dim kurze = KurzListe("T_GKL")
            If kurze.Count = 0 Then Return ""

            Dim reihe = kurze.
                Where(Function(c) c.Length = 1 AndAlso Char.IsLetter(c(0))).
                Select(Function(c) c.ToUpperInvariant()).
                OrderBy(Function(c) c).
                ToList()
            ' Without single-letter classes there is no letter order to build ranges from.
            If reihe.Count = 0 Then Return ""

            ' Multi-letter codes qualify only if each of their letters is itself a single-letter
            ' class; the List.Contains check is exact, so the letters are upper-cased before the
            ' lookup.
            Dim letters = kurze.
                Where(Function(c) c.Length > 1 AndAlso c.Length <= 4 AndAlso
                                  c.All(Function(ch) reihe.Contains(Char.ToUpperInvariant(ch).ToString()))).
                OrderBy(Function(c) c).
                ToList()
            If letters.Count = 0 Then Return ""

            Dim teile As New List(Of String)
            For Each kr In letters
                Dim s = kr.ToUpperInvariant()
                ' Min and Max of a string compare its characters, so the range runs from its
                ' lowest letter to its highest.
                Dim von = s.Min()
                Dim bis_ = s.Max()
                Dim klassen = kurze.
                    Where(Function(c) c.Length <= 4 AndAlso
                                      c.All(Function(ch) Char.IsLetter(ch) AndAlso
                                            Char.ToUpperInvariant(ch) >= von AndAlso
                                            Char.ToUpperInvariant(ch) <= bis_)).
                    OrderBy(Function(c) c).
                    ToList()
                ' A range that matches only the code itself adds nothing and is left out.
                If klassen.Count > 1 Then
                    teile.Add($"`{kr}` (= {von} bis {bis_}: " &
                              String.Join(", ", klassen.Select(Function(c) $"`{c}`")) & ")")
                End If
            Next
            Return String.Join("; ", teile)
        Catch
            Return ""
        End Try
    End Function

    ' Stärkeklassen-Reihen: Die Zahl der Hauptklasse steht am Kopf (2a, 2b, 2...); Gruppen ergeben
    ' sich aus ihr. Gruppen mit mindestens zwei Kürzeln sind Bereiche im Filter.
    Private Shared Function StaerkeklassenGruppen() As String
        Try
            Dim kurze = KurzListe("T_STKL")
            If kurze.Count = 0 Then Return ""

            Dim gruppen As New SortedDictionary(Of String, List(Of String))
            For Each l In kurze
                ' The group key is the run of leading digits, so "10a" goes into group "10", not
                ' group "1".
                Dim g = New String(l.TakeWhile(Function(c) Char.IsDigit(c)).ToArray())
                ' Codes that do not start with a digit belong to no group.
                If g = "" Then Continue For
                If Not gruppen.ContainsKey(g) Then gruppen(g) = New List(Of String)
                gruppen(g).Add(l)
            Next

            Dim teile As New List(Of String)
            For Each kvp In gruppen
                ' Single-member groups are left out, because they are not ranges.
                If kvp.Value.Count >= 2 Then
                    teile.Add($"`{kvp.Key}` = " & String.Join(", ", kvp.Value.OrderBy(Function(c) c).
                               Select(Function(c) $"`{c}`")))
                End If
            Next
            Return String.Join("; ", teile)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Has no Try of its own, so query exceptions reach the catching callers. It returns an empty
    ''' list when QueryTable yields Nothing and drops blank codes.
    ''' </summary>
    Private Shared Function KurzListe(pTabelle As String) As List(Of String)
        Dim liste As New List(Of String)
        Dim dt = C_AI_Dal.QueryTable(
            $"SELECT KURZ FROM {pTabelle} WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY KURZ", SQL_TIMEOUT)
        If dt Is Nothing Then Return liste
        For Each r As DataRow In dt.Rows
            Dim w = Wert(r, "KURZ")
            If w <> "" Then liste.Add(w)
        Next
        Return liste
    End Function

    Private Shared Sub AppendZeile(pSb As Text.StringBuilder, pTitel As String, pInhalt As String)
        ' Skipping empty content keeps headings without values out of the text.
        If pInhalt <> "" Then
            pSb.AppendLine("**" & pTitel & ":** " & pInhalt)
            pSb.AppendLine()
        End If
    End Sub

    Private Shared Function CodeListe(pTabelle As String, Optional pMitLang As Boolean = True) As String
        Try
            ' Selecting NULL AS LANG keeps the column present, so Wert returns "" for it and only
            ' the bare code is written.
            Dim spalten = If(pMitLang, "KURZ, LANG", "KURZ, NULL AS LANG")
            Dim dt = C_AI_Dal.QueryTable(
                $"SELECT {spalten} FROM {pTabelle} WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY KURZ",
                SQL_TIMEOUT)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""

            Dim items As New List(Of String)
            For Each r As DataRow In dt.Rows
                Dim kurz = Wert(r, "KURZ")
                If kurz = "" Then Continue For
                Dim lang = Wert(r, "LANG")
                ' For example, KURZ "FI" with LANG "Fichte" becomes "`FI` (Fichte)", while a LANG
                ' equal to the code, ignoring case, gives only "`FI`".
                If lang <> "" AndAlso Not lang.Equals(kurz, StringComparison.OrdinalIgnoreCase) Then
                    items.Add("`" & kurz & "` (" & lang & ")")
                Else
                    items.Add("`" & kurz & "`")
                End If
            Next
            Return String.Join(", ", items)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Each role becomes "`code` long text [Verkauf|Einkauf, optionally nicht in Kalkulation]",
    ''' with the long text falling back to the code through ISNULL.
    ''' </summary>
    Private Shared Function RollenListe() As String
        Try
            Dim dt = C_AI_Dal.QueryTable(
                "SELECT KURZ, ISNULL(LANG, KURZ) AS LANG, ISNULL(IST_AUSGANGSRECHNUNG,0) AS VERKAUF, " &
                "ISNULL(IST_KALK_AUSSCHLIESSEN,0) AS OHNE_KALK FROM T_KAT_ADRESS " &
                "WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY KURZ", SQL_TIMEOUT)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""

            Dim items As New List(Of String)
            For Each r As DataRow In dt.Rows
                Dim kurz = Wert(r, "KURZ")
                If kurz = "" Then Continue For
                Dim art As New List(Of String)
                ' Only a value of exactly 1 counts as sales; 0 and any other value are written as
                ' purchase.
                art.Add(If(Zahl(r, "VERKAUF") = 1, "Verkauf", "Einkauf"))
                If Zahl(r, "OHNE_KALK") = 1 Then art.Add("nicht in Kalkulation")
                items.Add("`" & kurz & "` " & Wert(r, "LANG") & " [" & String.Join(", ", art) & "]")
            Next
            Return String.Join(", ", items)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs its own T_STKL query and compares each code case-insensitively against
    ''' NormStaerkeklassen; for example, "7" or "6a" would be listed, while "2A" would not.
    ''' </summary>
    Private Shared Sub AppendNormAbweichung(pSb As Text.StringBuilder)
        Try
            Dim dt = C_AI_Dal.QueryTable(
                "SELECT KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY KURZ", SQL_TIMEOUT)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            Dim zusatz As New List(Of String)
            For Each r As DataRow In dt.Rows
                Dim kurz = Wert(r, "KURZ")
                If kurz <> "" AndAlso Not NormStaerkeklassen.Contains(kurz, StringComparer.OrdinalIgnoreCase) _
                   Then zusatz.Add("`" & kurz & "`")
            Next
            If zusatz.Count = 0 Then Return

            pSb.AppendLine(
                "⚠" & ChrW(&HFE0F) & " Über die Branchennorm hinaus gepflegte Stärkeklassen: " &
                String.Join(", ", zusatz) & ". " &
                "Eine Kürzelliste aus einem Normwerk wäre hier unvollständig – für Bereichsfragen " &
                "(""ab 20 cm"", ""Starkholz"") die Klassen aus der Tabelle lesen und im Ergebnis " &
                "nennen, welche einbezogen wurden.")
            pSb.AppendLine()
        Catch
            ' Abweichungshinweis ist ein Zusatz – bei Fehlern schweigen, nicht abbrechen.
        End Try
    End Sub

    ''' <summary>
    ''' The three lines are computed independently, and the section is written if any of them has
    ''' data, with sortiments printed first.
    ''' </summary>
    Private Shared Sub AppendBelegung(pSb As Text.StringBuilder)
        Dim gkls = BelegungZeile("T_GKL", "ID_T_GKL")
        Dim stkls = BelegungZeile("T_STKL", "ID_T_STKL")
        Dim sort = BelegungZeile("T_HOLZSORTE", "ID_T_HOLZSORTE")
        If gkls = "" AndAlso stkls = "" AndAlso sort = "" Then Return

        pSb.AppendLine($"**Belegung der letzten {STATS_JAHRE} Jahre** (Festmeter, absteigend):")
        If sort <> "" Then pSb.AppendLine("- Sortimente: " & sort)
        If gkls <> "" Then pSb.AppendLine("- Güteklassen: " & gkls)
        If stkls <> "" Then pSb.AppendLine("- Stärkeklassen: " & stkls)
        pSb.AppendLine()
    End Sub

    ''' <summary>
    ''' Sums KUBATUR from HAB per code through the given foreign-key column. Only rows with positive
    ''' volume, allowed codes and a DATUM within STATS_JAHRE years of the server's GETDATE are
    ''' counted, sorted by volume descending.
    ''' </summary>
    Private Shared Function BelegungZeile(pTabelle As String, pFkSpalte As String) As String
        Try
            Dim dt = C_AI_Dal.QueryTable(
                "SELECT t.KURZ, SUM(h.KUBATUR) AS FM " &
                $"FROM HAB h JOIN {pTabelle} t ON t.ID = h.{pFkSpalte} " &
                "WHERE ISNULL(h.KUBATUR,0) > 0 AND ISNULL(t.UNZULASSIG,0) = 0 " &
                $"AND h.DATUM >= DATEADD(year, -{STATS_JAHRE}, GETDATE()) " &
                "GROUP BY t.KURZ ORDER BY SUM(h.KUBATUR) DESC",
                SQL_TIMEOUT)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return ""

            Dim items As New List(Of String)
            For Each r As DataRow In dt.Rows
                Dim kurz = Wert(r, "KURZ")
                If kurz = "" Then Continue For
                ' "N0" rounds to whole numbers with the current culture's group separator, so
                ' 1234.6 is printed as 1,235 or 1.235 depending on the culture.
                items.Add("`" & kurz & "` " & Zahl(r, "FM").ToString("N0"))
            Next
            Return String.Join(", ", items)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A candidate term counts as ambiguous when it occurs, ignoring case, in the long text of more
    ''' than one allowed species. For example, two species whose long texts both contain "Buche"
    ''' give "Buche: `code1`, `code2`". One species can match several terms.
    ''' </summary>
    Private Shared Sub AppendMehrdeutig(pSb As Text.StringBuilder, pHolzartenListe As String)
        If pHolzartenListe = "" Then Return
        Try
            Dim dt = C_AI_Dal.QueryTable(
                "SELECT KURZ, ISNULL(LANG, KURZ) AS LANG FROM T_HOLZART " &
                "WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY KURZ", SQL_TIMEOUT)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return

            Dim treffer As New List(Of String)
            For Each gruppe In MehrdeutigKandidaten
                Dim matches As New List(Of String)
                For Each r As DataRow In dt.Rows
                    If Wert(r, "LANG").IndexOf(gruppe, StringComparison.OrdinalIgnoreCase) >= 0 _
                       Then matches.Add("`" & Wert(r, "KURZ") & "`")
                Next
                If matches.Count > 1 Then
                    treffer.Add(gruppe & ": " & String.Join(", ", matches))
                End If
            Next
            If treffer.Count = 0 Then Return

            pSb.AppendLine(
                "⚠" & ChrW(&HFE0F) & " Mehrdeutige Begriffe in dieser Installation – " &
                String.Join("; ", treffer) & ". " &
                "Bei solchen Fragen entweder einschränken UND das sagen, oder alle zusammenfassen " &
                "UND das sagen. Nie stillschweigend einen Code wählen.")
            pSb.AppendLine()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the trimmed text, or "" for a missing column or DBNull, so callers can test for an
    ''' empty code with a plain comparison.
    ''' </summary>
    Private Shared Function Wert(pRow As DataRow, pSpalte As String) As String
        If Not pRow.Table.Columns.Contains(pSpalte) Then Return ""
        If IsDBNull(pRow(pSpalte)) Then Return ""
        Return pRow(pSpalte).ToString().Trim()
    End Function

    Private Shared Function Zahl(pRow As DataRow, pSpalte As String) As Decimal
        If Not pRow.Table.Columns.Contains(pSpalte) Then Return 0D
        If IsDBNull(pRow(pSpalte)) Then Return 0D
        ' Convert.ToDecimal throws on non-numeric values; every caller runs inside a Try that
        ' catches this.
        Return Convert.ToDecimal(pRow(pSpalte))
    End Function

End Class
