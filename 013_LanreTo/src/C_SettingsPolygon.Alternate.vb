' Holds the look of one kind of map polygon, a fill brush and a border pen tagged by a type
' string, and converts between them and the editable values of colour, transparency percent and
' width. ApplyPolygonSettings builds a new brush and pen from those values. SavePolygonSettings
' writes them to the options under GMAP_POLYGON_<tag>_ keys, and LoadPolygonSettings rebuilds them
' from the stored values. The colour and transparency getters assume the fill is a SolidBrush.
Imports System.Drawing

Public Class C_SettingsPolygon

    Private ReadOnly _strType As String = ""
    Public ReadOnly Property PolygonTag As String
        Get
            Return _strType
        End Get
    End Property

    Public ReadOnly Property PolygonType As String
        Get
            ' Only the tag ACTIVE gets its own label; any other tag, including an empty one, shows
            ' as Polygon.
            Select Case _strType
                Case "ACTIVE"
                    Return "Active Polygon"
                Case Else
                    Return "Polygon"
            End Select
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return PolygonType.ToString
    End Function

    'Polygon Border
    Private Property PWidthBorder As Integer
    Public Property WidthBorder As Integer
        Get
            Return PWidthBorder
        End Get
        Set(value As Integer)
            PWidthBorder = value
        End Set
    End Property
    ''' <summary>
    ''' Kept apart from the brush: ApplyPolygonSettings and LoadPolygonSettings never change this
    ''' value.
    ''' </summary>
    Private Property PTransparentBackground As Integer
    Public Property TransparentBackground As Integer
        Get
            Return PTransparentBackground
        End Get
        Set(value As Integer)
            PTransparentBackground = value
        End Set
    End Property

    Private Property ColorBorder As Pen
    Public Property Border As Pen
        Get
            Return ColorBorder
        End Get
        Set(value As Pen)
            ColorBorder = value
        End Set
    End Property
    Public ReadOnly Property BorderColor As Color
        Get
            Dim Col As Color = ColorBorder.Color
            ' Rebuilt without alpha, so the returned colour is always opaque.
            Return Color.FromArgb(CInt(Col.R), CInt(Col.G), CInt(Col.B))
        End Get
    End Property

    'Polygon Background
    Private Property ColorBackground As Brush
    Public Property Background As Brush
        Get
            Return ColorBackground
        End Get
        Set(value As Brush)
            ColorBackground = value
        End Set
    End Property
    Public ReadOnly Property BackgroundColor As Color
        Get
            Dim Col As Color = CType(ColorBackground, SolidBrush).Color
            Return Color.FromArgb(CInt(Col.R), CInt(Col.G), CInt(Col.B))
        End Get
    End Property
    Public ReadOnly Property IndexTransparent As Integer
        Get
            Dim alpha As Integer = CType(ColorBackground, SolidBrush).Color.A
            ' Turns the fill alpha back into a percent, e.g. alpha 153 gives 100 - 60 = 40.
            Return CInt(100 - ((CDbl(alpha) / 255) * 100))
        End Get
    End Property

    Public Sub New(type As String, _arrea As Brush, _border As Pen)
        _strType = type
        ColorBackground = _arrea
        ColorBorder = _border
    End Sub
    Public Sub ApplyPolygonSettings(bcgColor As Color, bcgTransparent As Integer, bColor As Color, bWidth As Integer)
        ' Percent is the inverse of alpha: 40 gives 255 - 102 = 153, 0 gives a fully opaque 255,
        ' and 100 gives 0.
        Dim intTrans As Integer = CInt(255 - ((CDbl(bcgTransparent) / 100) * 255))
        ColorBackground = New SolidBrush(Color.FromArgb(intTrans, bcgColor.R, bcgColor.G, bcgColor.B))
        ColorBorder = New Pen(bColor, CType(bWidth, Single))
    End Sub


    Public Sub SavePolygonSettings()
        Try
            Dim title As String = Me.BackgroundColor.R & "," & Me.BackgroundColor.G & "," & Me.BackgroundColor.B
            ' Stores the raw alpha (0 to 255), not the percent, which matches LoadPolygonSettings
            ' passing it straight to FromArgb.
            Dim Transparangt As Integer = CType(Me.Background, SolidBrush).Color.A
            LanviVo.C_Optionen.SetText("GMAP_POLYGON_" & _strType & "_BKG_COLOR", title)
            LanviVo.C_Optionen.SetNumber("GMAP_POLYGON_" & _strType & "_BKG_TRANSP", Transparangt)

            Dim title_border As String = Me.BorderColor.R & "," & Me.BorderColor.G & "," & Me.BorderColor.B
            ' The pen width is a Single and is rounded to a whole number when saved.
            Dim Width As Integer = CType(Me.Border.Width, Integer)
            LanviVo.C_Optionen.SetText("GMAP_POLYGON_" & _strType & "_BORDER_COLOR", title_border)
            LanviVo.C_Optionen.SetNumber("GMAP_POLYGON_" & _strType & "_BORDER_WIDTH", Width)
        Catch ex As Exception
            LanviVo.C_MssgBox.ucMssgBox("Fehler Polygon:" & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
        End Try
    End Sub
    Public Sub LoadPolygonSettings(strBkgColor As String, intTransp As Integer, strBorderColor As String, intBorderWidth As Integer)
        ' Nothing changes when no background colour is stored, which leaves the brush and pen from
        ' the constructor.
        If strBkgColor <> "" Then
            Dim lstrArr As String() = Split(strBkgColor, ",")
            ' Pads to three parts, so "10,20" reads as 10,20,0; any extra parts are dropped.
            ReDim Preserve lstrArr(2)
            Dim backgroundColor As Color = Color.FromArgb(intTransp, CInt(lstrArr(0)), CInt(lstrArr(1)), CInt(lstrArr(2)))
            lstrArr = Split(strBorderColor, ",")
            ReDim Preserve lstrArr(2)
            Dim borderColor As Color = Color.FromArgb(CInt(lstrArr(0)), CInt(lstrArr(1)), CInt(lstrArr(2)))
            Me.Background = New SolidBrush(backgroundColor)
            Me.Border = New Pen(borderColor, CType(intBorderWidth, Single))
        End If
    End Sub

End Class

#Region "Finalization"
#End Region
