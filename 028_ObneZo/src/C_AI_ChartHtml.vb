' Turns a chart spec and its DataTable into a self-contained HTML fragment for a chat bubble.
' Build checks the spec, keeps only the value columns that exist, and picks the pie, line or bar
' renderer from ChartType. Bars are pure HTML/CSS. Pie and line charts also return an SVG string
' and an ImageKey, and their HTML points an img src at that key rather than embedding the SVG, so
' whoever shows the fragment must supply the Svg under that key. Shared helpers escape text,
' shorten labels, cycle series colors and format numbers in de-DE.
Imports System.Text

''' <summary>
''' Baut aus einem <see cref="C_AI_ChartSpec"/> + Daten ein eingebettetes
''' Chart (eigenes HTML-Fragment in die Chat-Bubble) ohne externe Ressourcen.
''' </summary>
Public Class C_AI_ChartHtml

  ''' <summary>
  ''' Bar charts show at most this many rows, in table order; the rest are only counted in a note.
  ''' </summary>
  Private Const MAX_BARS As Integer = 15
  ''' <summary>
  ''' Pie charts are capped at this many slices, counting the combined "Sonstige" slice.
  ''' </summary>
  Private Const MAX_SLICES As Integer = 7
  ''' <summary>
  ''' Labels longer than this are cut to MAX_LABEL - 1 characters plus an ellipsis, so they stay at
  ''' exactly MAX_LABEL characters.
  ''' </summary>
  Private Const MAX_LABEL As Integer = 70
  ''' <summary>
  ''' Line charts use only this many leading rows as data points.
  ''' </summary>
  Private Const MAX_POINTS As Integer = 60

  ' Reihenfarben (werden zyklisch vergeben)
  Private Shared ReadOnly SeriesColors() As String = New String() {
    "#EB6909", "#5B6770", "#F59B4C", "#98A2A8",
    "#A8480A", "#3E4A52", "#F7C9A0", "#C8CFD3"}
  ''' <summary>
  ''' Invariant culture keeps SVG coordinates and hex digits independent of the thread culture, so
  ''' decimals always use a dot.
  ''' </summary>
  Private Shared ReadOnly Inv As System.Globalization.CultureInfo =
    System.Globalization.CultureInfo.InvariantCulture
  ' Text- und gedämpfte Farbe, per SetSkinColors an den Skin anpassbar
  Private Shared m_TextColor As String = "#808080"
  ''' <summary>
  ''' Both colors are shared state for every later chart and keep these defaults until SetSkinColors
  ''' runs. They are read only by LineSvg: muted for grid lines, text for axis labels.
  ''' </summary>
  Private Shared m_MutedColor As String = "#B0B0B0"   ' sekundärer (gedämpfter) Textton

  ''' <summary>
  ''' Text- und gedämpfte Farbe aus dem Skin für den Chartinhalt hinterlegen.
  ''' </summary>
  Public Shared Sub SetSkinColors(ByVal pText As System.Drawing.Color, ByVal pMuted As System.Drawing.Color)
    m_TextColor = Hex(pText)
    m_MutedColor = Hex(pMuted)
  End Sub

  ''' <summary>
  ''' Alpha is dropped, so Color.FromArgb(235, 105, 9) becomes "#EB6909" whatever its transparency.
  ''' </summary>
  Private Shared Function Hex(ByVal pColor As System.Drawing.Color) As String
    Return "#" & pColor.R.ToString("X2", Inv) & pColor.G.ToString("X2", Inv) & pColor.B.ToString("X2", Inv)
  End Function
  ''' <summary>
  ''' Erzeugt das Chart-HTML zu einem Spec. Bei Kreis- und Liniendiagramm
  ''' liefert das Ergebnis zusätzlich ImageKey und Svg für das eingebettete Bild.
  ''' </summary>
  ''' <param name="pSpec">Deklarativer Chart-Vorschlag.</param>
  ''' <param name="pKeySuffix">Eindeutiger Suffix (pro Bubble), fuer Bild-Keys.</param>
  Public Shared Function Build(ByVal pSpec As C_AI_ChartSpec, Optional ByVal pKeySuffix As String = "1") As C_AI_ChartRender
    Dim oResult As New C_AI_ChartRender
    Dim oSpec As C_AI_ChartSpec = pSpec
    ' Invalid input returns an empty render with no Html, ImageKey or Svg set here.
    If oSpec Is Nothing OrElse oSpec.Data Is Nothing Then
      Return oResult
    End If
    If oSpec.ValueColumns Is Nothing OrElse oSpec.ValueColumns.Count = 0 OrElse
       oSpec.Data.Columns.Contains(oSpec.LabelColumn) = False Then
      Return oResult
    End If
    ' Nur Wertspalten, die in den Daten existieren
    Dim oValueCols As List(Of String) = (From c In oSpec.ValueColumns Where oSpec.Data.Columns.Contains(c)).ToList
    If oValueCols.Count = 0 Then Return oResult
    ' A pie uses only the first valid value column. Any other ChartType, including null or unknown
    ' values, falls through to bars.
    If String.Equals(oSpec.ChartType, "pie", StringComparison.OrdinalIgnoreCase) Then
      Return BuildPie(oSpec, oValueCols(0), pKeySuffix)
    ElseIf String.Equals(oSpec.ChartType, "line", StringComparison.OrdinalIgnoreCase) Then
      Return BuildLine(oSpec, oValueCols, pKeySuffix)
    End If
    Return BuildBars(oSpec, oValueCols)
  End Function

  ''' <summary>Balken-/Gruppen-Balkenchart als pures HTML/CSS.</summary>
  Private Shared Function BuildBars(ByVal pSpec As C_AI_ChartSpec, ByVal pValueCols As List(Of String)) As C_AI_ChartRender
    Dim oResult As New C_AI_ChartRender
    ' The scale is the largest absolute value over all rows, not just the shown ones, so bar
    ' widths stay comparable to the whole table. Negative values are drawn at their magnitude;
    ' only the caption shows the sign.
    Dim oMax As Double = 0
    For Each oRow As DataRow In pSpec.Data.Rows
      For Each c As String In pValueCols
        If Not IsDBNull(oRow(c)) Then
          Dim d As Double = Math.Abs(Convert.ToDouble(oRow(c)))
          If d > oMax Then oMax = d
        End If
      Next
    Next
    ' Data that is all zero or all null produces no chart.
    If oMax <= 0 Then Return oResult

    Dim oSb As New StringBuilder
    oSb.Append("<div class='aichart'>")
    AppendTitle(oSb, pSpec.Title)
    ' Legende bei mehreren Reihen
    If pValueCols.Count > 1 Then
      oSb.Append("<div class='aichart-legend'>")
      For i As Integer = 0 To pValueCols.Count - 1
        AppendKey(oSb, i)
        oSb.Append(Esc(pValueCols(i)))
        If i < pValueCols.Count - 1 Then oSb.Append("&nbsp;&nbsp; ")
      Next
      oSb.Append("</div>")
    End If

    Dim oShown As Integer = 0
    For Each oRow As DataRow In pSpec.Data.Rows
      If oShown >= MAX_BARS Then Exit For
      oShown += 1
      Dim oVals As New List(Of String)
      For Each c As String In pValueCols
        Dim o As Object = oRow(c)
        ' Null cells show as "-" in the caption, which lists every series value joined by " / ".
        oVals.Add(If(IsDBNull(o), "-", FormatValue(Convert.ToDouble(o))))
      Next
      oSb.Append("<div class='aichart-row'>")
      oSb.Append("<div class='aichart-cap'>").Append(Esc(LabelOf(pSpec, oRow)))
      oSb.Append(" <span class='aichart-val'>").Append(Esc(String.Join(" / ", oVals))).Append("</span>")
      oSb.Append("</div>")
      For i As Integer = 0 To pValueCols.Count - 1
        Dim o As Object = oRow(pValueCols(i))
        Dim oPct As Integer = 0
        If Not IsDBNull(o) Then
          ' Width is a percentage of the track. For example, 37.5 against a maximum of 150 gives
          ' 25. Any non-null value, even zero, is raised to at least 1% so it leaves a visible
          ' sliver; only null leaves the track empty.
          oPct = CInt(Math.Abs(Convert.ToDouble(o)) / oMax * 100.0)
          If oPct < 1 Then oPct = 1
        End If
        ' The track is emitted even without a bar, which keeps one track per series in every row.
        oSb.Append("<div class='aichart-track'>")
        If oPct > 0 Then
          oSb.Append("<div class='aichart-bar' style='width:").Append(oPct.ToString(Inv)).Append("%; background-color:").Append(ColorOf(i)).Append(";'></div>")
        End If
        oSb.Append("</div>")
      Next
      oSb.Append("</div>")
    Next
    ' With 20 rows and MAX_BARS 15, this appends "… 5 weitere Einträge nicht dargestellt."
    AppendRest(oSb, pSpec.Data.Rows.Count - oShown)
    oSb.Append("</div>")
    oResult.Html = oSb.ToString
    Return oResult
  End Function

  ''' <summary>Kreischart als pures SVG + %-Legende.</summary>
  Private Shared Function BuildPie(ByVal pSpec As C_AI_ChartSpec, ByVal pValueCol As String, ByVal pKeySuffix As String) As C_AI_ChartRender
    Dim oResult As New C_AI_ChartRender
    ' Daten lesen
    Dim oSlices As New List(Of Tuple(Of String, Double))
    For Each oRow As DataRow In pSpec.Data.Rows
      Dim o As Object = oRow(pValueCol)
      ' Null, zero and negative values cannot form a slice and are skipped.
      If IsDBNull(o) Then Continue For
      Dim d As Double = Convert.ToDouble(o)
      If d <= 0 Then Continue For
      oSlices.Add(Tuple.Create(LabelOf(pSpec, oRow), d))
    Next
    If oSlices.Count = 0 Then Return oResult
    ' Bei zu vielen Slices die kleinsten in "Sonstige" zusammenfassen
    oSlices = (From x In oSlices Order By x.Item2 Descending).ToList
    ' With 10 slices, the top 6 are kept and the remaining 4 are summed into "Sonstige", giving 7
    ' in total.
    If oSlices.Count > MAX_SLICES Then
      Dim d As Double = (From x In oSlices Skip (MAX_SLICES - 1)).Sum(Function(y) y.Item2)
      oSlices = oSlices.Take(MAX_SLICES - 1).ToList
      oSlices.Add(Tuple.Create("Sonstige", d))
    End If
    Dim oTotal As Double = (From x In oSlices).Sum(Function(y) y.Item2)
    If oTotal <= 0 Then Return oResult

    ' The key has a different prefix than line charts, so a pie and a line with the same suffix do
    ' not collide. Two pies need different suffixes.
    oResult.ImageKey = "aipie" & pKeySuffix
    oResult.Svg = PieSvg(oSlices, oTotal)

    Dim oSb As New StringBuilder
    oSb.Append("<div class='aichart'>")
    AppendTitle(oSb, pSpec.Title)
    oSb.Append("<img src='").Append(oResult.ImageKey).Append("' class='aichart-pie'/>")
    For i As Integer = 0 To oSlices.Count - 1
      ' For example, 30 of a 120 total prints "25,0 %" in de-DE.
      Dim d As Double = oSlices(i).Item2 / oTotal * 100.0
      oSb.Append("<div class='aichart-legrow'>")
      AppendKey(oSb, i)
      oSb.Append(Esc(oSlices(i).Item1))
      oSb.Append(" <span class='aichart-val'>").Append(d.ToString("N1", GermanCi())).Append(" %</span>")
      oSb.Append(" <span class='aichart-sub'>").Append(FormatValue(oSlices(i).Item2)).Append("</span>")
      oSb.Append("</div>")
    Next
    oSb.Append("</div>")
    oResult.Html = oSb.ToString
    Return oResult
  End Function

  Private Shared Function PieSvg(ByVal pSlices As List(Of Tuple(Of String, Double)), ByVal pTotal As Double) As String
    Dim oSb As New StringBuilder
    Const oSize As Integer = 220
    oSb.Append("<svg xmlns='http://www.w3.org/2000/svg' viewBox='0 0 ").Append(oSize).Append(" ").Append(oSize).Append("' width='").Append(oSize).Append("' height='").Append(oSize).Append("'>")
    ' A single slice would sweep a full circle whose arc starts and ends on the same point, so it
    ' is drawn as a plain circle instead.
    If pSlices.Count = 1 Then
      oSb.Append("<circle cx='").Append(N(oSize / 2)).Append("' cy='").Append(N(oSize / 2)).Append("' r='").Append(N(oSize / 2 - 6)).Append("' fill='").Append(ColorOf(0)).Append("'/>")
    Else
      ' Drawing starts at 12 o'clock. Because SVG's y axis points down, a growing angle runs
      ' clockwise, matching sweep flag 1 in the arc.
      Dim oAng As Double = -Math.PI / 2
      Dim r As Double = oSize / 2 - 6
      For i As Integer = 0 To pSlices.Count - 1
        ' With oSize 220, the center is (110, 110) and r is 104. A quarter slice starting at the
        ' top runs from (110, 6) to (214, 110).
        Dim oSweep As Double = pSlices(i).Item2 / pTotal * 2 * Math.PI
        Dim x1 As Double = oSize / 2 + r * Math.Cos(oAng)
        Dim y1 As Double = oSize / 2 + r * Math.Sin(oAng)
        Dim x2 As Double = oSize / 2 + r * Math.Cos(oAng + oSweep)
        Dim y2 As Double = oSize / 2 + r * Math.Sin(oAng + oSweep)
        ' The large-arc flag is needed once a slice covers more than half the circle, or the arc
        ' would take the short way round.
        Dim oLarge As String = If(oSweep > Math.PI, "1", "0")
        oSb.Append("<path d='M ").Append(N(oSize / 2)).Append(" ").Append(N(oSize / 2)).Append(" L ").Append(N(x1)).Append(" ").Append(N(y1))
        oSb.Append(" A ").Append(N(r)).Append(" ").Append(N(r)).Append(" 0 ").Append(oLarge).Append(" 1 ").Append(N(x2)).Append(" ").Append(N(y2))
        oSb.Append(" Z' fill='").Append(ColorOf(i)).Append("'/>")
        oAng += oSweep
      Next
    End If
    oSb.Append("</svg>")
    Return oSb.ToString
  End Function

  ''' <summary>Liniendiagramm als SVG: Achsen, Gitterlinien, Polylines mit Punkten.</summary>
  Private Shared Function BuildLine(ByVal pSpec As C_AI_ChartSpec, ByVal pValueCols As List(Of String), ByVal pKeySuffix As String) As C_AI_ChartRender
    Dim oResult As New C_AI_ChartRender
    ' Erste MAX_POINTS Datenpunkte; weniger als 2 -> Balkenchart
    Dim oRows2 As List(Of DataRow) = pSpec.Data.Rows.Cast(Of DataRow).Take(MAX_POINTS).ToList
    ' Fewer than two rows cannot form a line, so bars are drawn instead, with their own cap and
    ' note.
    If oRows2.Count < 2 Then Return BuildBars(pSpec, pValueCols)

    ' The maximum is taken only over the rows actually plotted.
    Dim oMax As Double = 0
    For Each oRow As DataRow In oRows2
      For Each c As String In pValueCols
        If Not IsDBNull(oRow(c)) Then
          Dim d As Double = Math.Abs(Convert.ToDouble(oRow(c)))
          If d > oMax Then oMax = d
        End If
      Next
    Next
    If oMax <= 0 Then Return oResult

    oResult.ImageKey = "ailine" & pKeySuffix
    oResult.Svg = LineSvg(pSpec, oRows2, pValueCols, oMax)

    Dim oSb As New StringBuilder
    oSb.Append("<div class='aichart'>")
    AppendTitle(oSb, pSpec.Title)
    oSb.Append("<img src='").Append(oResult.ImageKey).Append("' class='aichart-line'/>")
    If pValueCols.Count > 1 Then
      oSb.Append("<div class='aichart-legend'>")
      For i As Integer = 0 To pValueCols.Count - 1
        AppendKey(oSb, i)
        oSb.Append(Esc(pValueCols(i)))
        If i < pValueCols.Count - 1 Then oSb.Append("&nbsp;&nbsp; ")
      Next
      oSb.Append("</div>")
    End If
    ' The note counts rows beyond MAX_POINTS.
    AppendRest(oSb, pSpec.Data.Rows.Count - oRows2.Count)
    oSb.Append("</div>")
    oResult.Html = oSb.ToString
    Return oResult
  End Function

  Private Shared Function LineSvg(ByVal pSpec As C_AI_ChartSpec, ByVal pRows As List(Of DataRow), ByVal pValueCols As List(Of String), ByVal pMax As Double) As String
    Dim oSb As New StringBuilder
    ' The plot spans x 62 to 508 and y 14 to 186 (oY0 - oPlotH). The left margin holds value
    ' labels and the bottom holds row labels at y 204.
    Dim oW As Double = 520
    Dim oH As Double = 230
    Dim oPlotW As Double = 446
    Dim oPlotH As Double = 172
    Dim oX0 As Double = 62
    Dim oY0 As Double = 186
    Dim oStepX As Double
    oSb.Append("<svg xmlns='http://www.w3.org/2000/svg' viewBox='0 0 ").Append(N(oW)).Append(" ").Append(N(oH)).Append("' width='").Append(N(oW)).Append("' height='").Append(N(oH)).Append("'>")
    ' Achsen: horizontale, gleichmäßig verteilte Gitterlinien und Werte
    For i As Integer = 0 To 2
      ' Three grid lines sit at y 186, 100 and 14. For pMax 200 they are labelled "0", "100,00"
      ' and "200,00".
      Dim oYPos As Double = oY0 - i * oPlotH / 2
      oSb.Append("<line x1='").Append(N(oX0)).Append("' y1='").Append(N(oYPos)).Append("' x2='").Append(N(oX0 + oPlotW)).Append("' y2='").Append(N(oYPos)).Append("' stroke='").Append(m_MutedColor).Append("' stroke-width='1' stroke-opacity='0.45'/>")
      Dim oLbl As String = If(i = 0, "0", FormatValue(pMax * i / 2))
      oSb.Append("<text x='").Append(N(54)).Append("' y='").Append(N(oYPos + 4)).Append("' text-anchor='end' font-family='Segoe UI' font-size='11' fill='").Append(m_TextColor).Append("'>").Append(Esc(oLbl)).Append("</text>")
    Next
    ' X-Achse: nur etwa 8 X-Labels anzeigen
    oStepX = If(pRows.Count > 1, oPlotW / (pRows.Count - 1), 0)
    ' The / operator gives a Double here. For 60 rows, Ceiling(7.5) is 8, so labels go at indexes
    ' 0, 8, …, 56 and at the last index, 59.
    Dim oLabelStep As Integer = CInt(Math.Ceiling(pRows.Count / 8))
    For i As Integer = 0 To pRows.Count - 1
      If i Mod oLabelStep = 0 OrElse i = pRows.Count - 1 Then
        Dim oXPos As Double = oX0 + oStepX * i
        Dim oLbl As String = LabelOf(pSpec, pRows(i))
        ' Axis labels are cut again, to 13 characters plus an ellipsis, after LabelOf's longer
        ' limit.
        If oLbl.Length > 14 Then oLbl = oLbl.Substring(0, 13) & "…"
        oSb.Append("<text x='").Append(N(oXPos)).Append("' y='").Append(204).Append("' text-anchor='middle' font-family='Segoe UI' font-size='11' fill='").Append(m_TextColor).Append("'>").Append(Esc(oLbl)).Append("</text>")
      End If
    Next
    ' Linien
    For vIdx As Integer = 0 To pValueCols.Count - 1
      Dim oPts As New List(Of String)
      Dim oDots As New StringBuilder
      For X As Integer = 0 To pRows.Count - 1
        Dim oVal As Object = pRows(X)(pValueCols(vIdx))
        ' A null skips the point, so the polyline connects its neighbours straight across the gap.
        If IsDBNull(oVal) Then Continue For
        ' Absolute values are plotted, so a negative value appears above the zero line at its
        ' magnitude. For example, d = pMax / 2 lands at y 100.
        Dim d As Double = Math.Abs(Convert.ToDouble(oVal))
        Dim pX As Double = oX0 + oStepX * X
        Dim pY As Double = oY0 - oPlotH * (d / pMax)
        oPts.Add(N(pX) & "," & N(pY))
        oDots.Append("<circle cx='").Append(N(pX)).Append("' cy='").Append(N(pY)).Append("' r='3' fill='").Append(ColorOf(vIdx)).Append("'/>")
      Next
      ' A polyline needs at least two points, but a lone point still gets its dot.
      If oPts.Count > 1 Then
        oSb.Append("<polyline points='").Append(String.Join(" ", oPts)).Append("' fill='none' stroke='").Append(ColorOf(vIdx)).Append("' stroke-width='2'/>")
      End If
      oSb.Append(oDots.ToString)
    Next
    oSb.Append("</svg>")
    Return oSb.ToString
  End Function

  Private Shared Sub AppendTitle(ByVal pSb As StringBuilder, ByVal pTitle As String)
    ' Null or blank titles add nothing.
    If String.IsNullOrWhiteSpace(pTitle) Then Return
    pSb.Append("<div class='aichart-title'>").Append(Esc(pTitle)).Append("</div>")
  End Sub

  Private Shared Sub AppendKey(ByVal pSb As StringBuilder, ByVal pIndex As Integer)
    pSb.Append("<span class='aichart-key' style='background-color:").Append(ColorOf(pIndex)).Append(";'>&nbsp;&nbsp;&nbsp;</span> ")
  End Sub

  Private Shared Sub AppendRest(ByVal pSb As StringBuilder, ByVal pRest As Integer)
    If pRest > 0 Then pSb.Append("<div class='aichart-note'>… ").Append(pRest).Append(" weitere Einträge nicht dargestellt.</div>")
  End Sub

  Private Shared Function LabelOf(ByVal pSpec As C_AI_ChartSpec, ByVal pRow As DataRow) As String
    ' Null labels become "(leer)", and long ones are cut to MAX_LABEL.
    Dim oLbl As String = If(IsDBNull(pRow(pSpec.LabelColumn)), "(leer)", pRow(pSpec.LabelColumn).ToString)
    If oLbl.Length > MAX_LABEL Then oLbl = oLbl.Substring(0, MAX_LABEL - 1) & "…"
    Return oLbl
  End Function

  Private Shared Function ColorOf(ByVal pIndex As Integer) As String
    ' Indexes wrap around the eight colors, so series 8 reuses the first color.
    Return SeriesColors(pIndex Mod SeriesColors.Length)
  End Function

  Private Shared Function N(ByVal pValue As Double) As String
    ' Up to two decimals with a dot separator, so 104.0 gives "104" and 6.123 gives "6.12".
    Return pValue.ToString("0.##", Inv)
  End Function

  Private Shared Function GermanCi() As System.Globalization.CultureInfo
    Return System.Globalization.CultureInfo.GetCultureInfo("de-DE")
  End Function

  ''' <summary>
  ''' Chartzahlen im deutschen Format: ab Betrag 1000 ganzzahlig mit
  ''' Tausenderpunkt, sonst mit 2 Nachkommastellen.
  ''' </summary>
  Private Shared Function FormatValue(ByVal pValue As Double) As String
    Dim oCi As System.Globalization.CultureInfo = GermanCi()
    ' For example, 1234.5 gives "1.235" (N0 rounds), while 12.5 gives "12,50".
    If Math.Abs(pValue) >= 1000.0 Then
      Return pValue.ToString("N0", oCi)
    End If
    Return pValue.ToString("N2", oCi)
  End Function

  Private Shared Function Esc(ByVal pText As String) As String
    If String.IsNullOrEmpty(pText) Then Return ""
    ' "&" is replaced first so the entities created by the later replacements are not escaped
    ' again.
    Return pText.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
  End Function

End Class
