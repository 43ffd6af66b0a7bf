' Builds the animated AI-progress images as SVG markup in code: a rotating arc spinner, a beam
' sweeping back and forth, and a static check mark. Each builder writes its coordinates through N
' with invariant culture, so the decimal point stays a dot under any UI culture, and FromString
' parses the text into an SvgImage. Spinner and Bar take a frame index and wrap it themselves, so
' a caller can pass a running counter. The shared text color set by SetSkinColors tints the
' spinner ring and bar trough of frames generated after the call.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports DevExpress.Utils.Svg

''' <summary>
''' SVG-Generator für den Fortschrittsindikator der KI-Antwort: Spinner-, Balken-
''' und Haken-Frames werden im Code als <see cref="SvgImage"/> erzeugt.
''' </summary>
Public NotInheritable Class C_AI_ProgressSvg

  ' Farbkonstanten (Hex)
  Public Const CiOrange As String = "#EB6909"
  Public Const CiOrangeDark As String = "#C4560A"

  ' Schlüsselnamen der Frames
  Public Const KeySpinner As String = "aiprogspin"
  Public Const KeyBar As String = "aiprogbar"
  Public Const KeyCheck As String = "aiprogok"

  ''' <summary>
  ''' Matches the Mod 8 in Spinner: eight steps of 45° complete one turn.
  ''' </summary>
  Public Const SpinnerFrames As Integer = 8

  ' Text-Akzentfarbe (Hex) für Spinner-Ring und Balken-Trog; per SetSkinColors überschreibbar
  Private Shared m_TextColor As String = "#3C3C3C"

  ''' <summary>
  ''' Private constructor: the class is used only through its shared members.
  ''' </summary>
  Private Sub New()
  End Sub

  ''' <summary>Übernimmt die Textfarbe aus dem Skin.</summary>
  Public Shared Sub SetSkinColors(ByVal pText As Color)
    ' Only R, G and B are written, so the color's alpha is dropped.
    m_TextColor = Hex(pText)
  End Sub

  ''' <summary>
  ''' Kreissektor-Spinner für Frame-Index 0..7 (45° pro Schritt).
  ''' </summary>
  Public Shared Function Spinner(ByVal pFrame As Integer) As SvgImage
    Dim _cx As Double = 8, _cy As Double = 8, _r As Double = 6
    ' The arc length stays fixed at 105° while its start rotates.
    Dim _arcDeg As Double = 105
    ' Subtracting 90 starts frame 0 at the top, since SVG y points down; frame 2 gives 0°, the
    ' point (14, 8). A negative frame keeps a negative Mod result, which is still a valid angle.
    Dim _startDeg As Double = (pFrame Mod 8) * 45 - 90
    Dim _x1 As Double = _cx + _r * Math.Cos(_startDeg * Math.PI / 180)
    Dim _y1 As Double = _cy + _r * Math.Sin(_startDeg * Math.PI / 180)
    Dim _x2 As Double = _cx + _r * Math.Cos((_startDeg + _arcDeg) * Math.PI / 180)
    Dim _y2 As Double = _cy + _r * Math.Sin((_startDeg + _arcDeg) * Math.PI / 180)
    Dim _sb As New StringBuilder()
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<svg xmlns='http://www.w3.org/2000/svg' width='{0}' height='{1}' viewBox='0 0 {2} {3}'>", 16, 16, 16, 16))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<circle cx='{0}' cy='{1}' r='{2}' fill='none' stroke='{3}' stroke-opacity='0.18' stroke-width='2'/>",
        N(_cx), N(_cy), N(_r), m_TextColor))
    ' Large-arc flag 0 fits because 105° is below 180°; sweep flag 1 draws clockwise on screen.
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<path d='M {0} {1} A {2} {3} 0 0 1 {4} {5}' fill='none' ",
        N(_x1), N(_y1), N(_r), N(_r), N(_x2), N(_y2)))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "stroke='{0}' stroke-width='2' stroke-linecap='round'/>", CiOrange))
    _sb.Append("</svg>")
    Return FromString(_sb.ToString())
  End Function

  ''' <summary>
  ''' Fortschrittsbalken für Frame-Index 0..79: ein Leuchtbalken wandert als
  ''' Dreieckswelle hin und zurück.
  ''' </summary>
  Public Shared Function Bar(ByVal pFrame As Integer) As SvgImage
    Dim _fillMax As Double = 232
    Dim _steps As Integer = 40
    ' A triangle wave over 80 frames: frame 50 mirrors to 30, so the fill is 232 * 30 / 40 = 174;
    ' frame 40 reaches 232.
    Dim _f As Integer = pFrame Mod (_steps * 2)
    If _f > _steps Then _f = _steps * 2 - _f
    Dim _fillW As Double = _fillMax * _f / _steps
    ' The beam's left edge sits at the fill width; at the peak 232 + 88 = 320, exactly the viewBox
    ' width, so it just touches the right edge.
    Dim _pillW As Double = 88
    Dim _beamX As Double = _fillW
    Dim _y As Double = 3, _h As Double = 4
    Dim _sb As New StringBuilder()
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<svg xmlns='http://www.w3.org/2000/svg' width='{0}' height='{1}' viewBox='0 0 {2} {3}'>", 320, 10, 320, 10))
    ' A horizontal gradient in bounding-box units that fades at both ends of the beam.
    _sb.Append("<defs><linearGradient id='g' x1='0' y1='0' x2='1' y2='0'>")
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<stop offset='0' stop-color='{0}' stop-opacity='0.10'/>", CiOrange))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<stop offset='0.45' stop-color='{0}' stop-opacity='1'/>", CiOrange))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<stop offset='0.75' stop-color='{0}' stop-opacity='1'/>", CiOrangeDark))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<stop offset='1' stop-color='{0}' stop-opacity='0.10'/></linearGradient></defs>", CiOrangeDark))
    ' The trough spans the full width, tinted with the text color at low opacity behind the beam.
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<rect x='0' y='{0}' width='{1}' height='{2}' rx='{3}' ", N(_y), 320, N(_h), N(2)))
    _sb.Append(String.Format(CultureInfo.InvariantCulture, "fill='{0}' fill-opacity='0.13'/>", m_TextColor))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<rect x='{0}' y='{1}' width='{2}' height='{3}' rx='{4}' fill='url(#g)'/>", N(_beamX), N(_y), N(_pillW), N(_h), N(2)))
    _sb.Append("</svg>")
    Return FromString(_sb.ToString())
  End Function

  ''' <summary>Quittierungshaken (Erledigt-Symbol).</summary>
  Public Shared Function Check() As SvgImage
    Dim _sb As New StringBuilder()
    _sb.Append("<svg xmlns='http://www.w3.org/2000/svg' width='13' height='13' viewBox='0 0 13 13'>")
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<circle cx='6.5' cy='6.5' r='6' fill='{0}' fill-opacity='0.18'/>", CiOrange))
    _sb.Append(String.Format(CultureInfo.InvariantCulture,
        "<path d='M 3.4 6.8 L 5.6 9.0 L 9.7 4.2' fill='none' stroke='{0}' ", CiOrange))
    _sb.Append("stroke-width='1.7' stroke-linecap='round' stroke-linejoin='round'/>")
    _sb.Append("</svg>")
    Return FromString(_sb.ToString())
  End Function

  Private Shared Function FromString(ByVal pSvg As String) As SvgImage
    ' The UTF-8 bytes of the markup are handed to the parser, and the stream is disposed once
    ' FromStream returns.
    Using _ms As New MemoryStream(Encoding.UTF8.GetBytes(pSvg))
      Return SvgImage.FromStream(_ms)
    End Using
  End Function

  Private Shared Function N(ByVal pValue As Double) As String
    ' Up to two decimals, trailing zeros dropped: 7.5 becomes "7.5" and 8 becomes "8".
    Return pValue.ToString("0.##", CultureInfo.InvariantCulture)
  End Function

  Private Shared Function Hex(ByVal pColor As System.Drawing.Color) As String
    ' Each channel is written as two uppercase hex digits, giving a #RRGGBB string for SVG stroke
    ' and fill attributes.
    Return String.Format("#{0:X2}{1:X2}{2:X2}", pColor.R, pColor.G, pColor.B)
  End Function

End Class
