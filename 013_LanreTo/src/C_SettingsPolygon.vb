' Holds the fill brush and border pen for one polygon style, identified by a type key. It exposes
' their colors, transparency as a percentage, and border width. ApplyPolygonSettings builds new
' GDI objects from UI values, SavePolygonSettings writes them to options under
' GMAP_POLYGON_<type>_ keys, and LoadPolygonSettings rebuilds them from stored text and numbers.
' _blnOwnsGdi records whether the current brush and pen were made here, so objects passed to the
' constructor are not disposed by ApplyPolygonSettings.
Imports LanviVo
Imports System.Drawing
Public Class C_SettingsPolygon

#Region "Felder"
    Private ReadOnly _strType As String = ""
    ' True once the brush and pen were created by this class and may be disposed here.
    Private _blnOwnsGdi As Boolean = False
    ReadOnly Property PolygonTag() As String
        Get
            Return _strType
        End Get
    End Property
    ReadOnly Property PolygonType() As String
        Get
            ' Only "ACTIVE" gets its own display name; ToString returns this text, so lists show
            ' it.
            Select Case _strType
                Case "ACTIVE"
                    Return "Active Polygon"
                Case Else
                    Return "Polygon"
            End Select
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return PolygonType.ToString()
    End Function

    Private Property PWidthBorder() As Integer
    Public Property WidthBorder() As Integer
        Get
            Return PWidthBorder
        End Get
        Set(ByVal Value As Integer)
            PWidthBorder = Value
        End Set
    End Property

    Private Property PTransparentBackground() As Integer
    Public Property TransparentBackground() As Integer
        Get
            Return PTransparentBackground
        End Get
        Set(ByVal Value As Integer)
            PTransparentBackground = Value
        End Set
    End Property


    Private Property ColorBorder() As Pen
    Public Property Border() As Pen
        Get
            Return ColorBorder
        End Get
        Set(ByVal Value As Pen)
            ColorBorder = Value
        End Set
    End Property
    Public ReadOnly Property BorderColor() As Color
        Get
            Dim col As System.Drawing.Color = ColorBorder.Color
            ' Returns only the RGB part of the pen color, with the alpha dropped.
            Return Color.FromArgb(col.R, col.G, col.B)
        End Get
    End Property

    Private Property ColorBackground() As Brush
    Public Property Background() As Brush
        Get
            Return ColorBackground
        End Get
        Set(ByVal Value As Brush)
            ColorBackground = Value
        End Set
    End Property
    Public ReadOnly Property BackgroundColor() As Color
        Get
            ' The background must be a SolidBrush; any other brush type makes this cast throw
            ' InvalidCastException.
            Dim col As System.Drawing.Color = CType(ColorBackground, SolidBrush).Color
            Return Color.FromArgb(col.R, col.G, col.B)
        End Get
    End Property
    Public ReadOnly Property IndexTransparent() As Integer
        Get
            Dim TransPerc As Integer = CType(ColorBackground, SolidBrush).Color.A
            ' Turns alpha 0–255 into a transparency percentage, inverted: alpha 255 gives 0, alpha
            ' 0 gives 100, and alpha 128 gives 100 − 50.2, which rounds to 50.
            Return CInt((100 - ((TransPerc / 255) * 100)))
        End Get
    End Property


#End Region

    Public Sub New(ByVal type As String, ByVal _arrea As Brush, ByVal _border As Pen)
        _strType = type
        ColorBackground = _arrea
        ColorBorder = _border
    End Sub

    Public Sub ApplyPolygonSettings(ByVal bcgColor As Color, ByVal bcgTransparent As Integer, ByVal bColor As Color, ByVal bWidth As Integer)

        ' The inverse of IndexTransparent: 50% gives 255 − 127.5, and CInt rounds half to even,
        ' giving 128, so the value round-trips to 50%.
        Dim intTransparent As Integer = CInt(255 - ((bcgTransparent / 100) * 255))
        ' Only a brush and pen created by this class are disposed; objects from the constructor
        ' belong to the caller.
        If _blnOwnsGdi Then
            If ColorBackground IsNot Nothing Then ColorBackground.Dispose()
            If ColorBorder IsNot Nothing Then ColorBorder.Dispose()
        End If
        ColorBackground = New SolidBrush(System.Drawing.Color.FromArgb(intTransparent, bcgColor.R, bcgColor.G, bcgColor.B))
        ColorBorder = New Pen(bColor, bWidth)
        _blnOwnsGdi = True

    End Sub
    Public Sub SavePolygonSettings()

        Try
            'Save Settings
            Dim strBcGColor As String = BackgroundColor.R & "," & BackgroundColor.G & "," & BackgroundColor.B
            ' Stores the raw alpha, not the percentage; LoadPolygonSettings passes it straight to
            ' Color.FromArgb as alpha.
            Dim intBkgTransparent As Integer = CType(Background, SolidBrush).Color.A

            C_Optionen.SetText("GMAP_POLYGON_" & _strType & "_BKG_COLOR", strBcGColor)
            C_Optionen.SetNumber("GMAP_POLYGON_" & _strType & "_BKG_TRANSP", intBkgTransparent)

            'Save Settings
            Dim strBorderColor As String = BorderColor.R & "," & BorderColor.G & "," & BorderColor.B
            Dim intBorderWidth As Integer = CInt(Border.Width)

            'Save Settings
            C_Optionen.SetText("GMAP_POLYGON_" & _strType & "_BORDER_COLOR", strBorderColor)
            C_Optionen.SetNumber("GMAP_POLYGON_" & _strType & "_BORDER_WIDTH", intBorderWidth)
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler Polygon:" & ex.Message, LanviVo.ucMssgBoxTyp.App_Error, "", "")
        End Try

    End Sub
    Public Sub LoadPolygonSettings(ByVal strBkgColor As String, ByVal intTransp As Integer, ByVal strBorderColor As String, ByVal intBorderWidth As Integer)

        ' An empty background string leaves the current brush and pen unchanged.
        If strBkgColor = "" Then Exit Sub

        'Load Settings
        Dim arrString() As String = Split(strBkgColor, ",")
        ' Pads the split to three parts so missing ones are Nothing, which CInt turns into 0;
        ' "10,20" becomes 10,20,0, and any parts beyond three are cut off.
        ReDim Preserve arrString(2)
        Dim bcgColor As Color = Color.FromArgb(intTransp, CInt(arrString(0)), CInt(arrString(1)), CInt(arrString(2)))

        arrString = Split(strBorderColor, ",")
        ReDim Preserve arrString(2)
        ' The border color is built without alpha, so it is always fully opaque.
        Dim blackColor As Color = Color.FromArgb(CInt(arrString(0)), CInt(arrString(1)), CInt(arrString(2)))

        Background = New SolidBrush(bcgColor)
        Border = New Pen(blackColor, intBorderWidth)
        _blnOwnsGdi = True

    End Sub

End Class
