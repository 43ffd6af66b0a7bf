' Holds the marker icon name and tooltip size for one map point tag, such as DEFAULT or ACTIVE.
' The constructor sets defaults, and LoadPoiSettings overrides them with stored values.
' SavePoiSettings writes them back under the GMAP_POI_<tag>_ keys that C_AppSettings reads. The
' tooltip size is kept between 8 and 25 on read, and each change to it rebuilds the tooltip font.
Imports System.Drawing.Text
Imports LanviVo

Public Class C_SettingsPOI

    ''' <summary>
    ''' Goes through the property setters, so the tooltip font is rebuilt from the initial size.
    ''' </summary>
    Sub New(ByVal type As String,
            ByVal MarkerType As String,
            ByVal ToolTipFontSize As Integer)

        Me._strType = type
        Me.MarkerIconName = MarkerType
        Me.ToolTipSize = ToolTipFontSize

    End Sub

    Private ReadOnly _strType As String = ""

    '________________Functions______________


    Sub LoadPoiSettings(ByVal strMarkerName As String,
                        ByVal intFontSize As Integer)

        If Not strMarkerName = "" Then MarkerIconName = strMarkerName
        ' For an Integer, <> Nothing means non-zero, so 0 keeps the current size.
        If intFontSize <> Nothing Then ToolTipSize = intFontSize

    End Sub

    Sub ApplyPoiSettings(ByVal strMarkerName As String,
                         ByVal intFontSize As Integer)

        LoadPoiSettings(strMarkerName, intFontSize)

    End Sub

    ''' <summary>
    ''' Saves the clamped size, so a size of 30 is stored as 25; errors are shown, not thrown.
    ''' </summary>
    Sub SavePoiSettings()
        Try
            C_Optionen.SetText("GMAP_POI_" & _strType & "_MARKER", MarkerIconName)
            C_Optionen.SetNumber("GMAP_POI_" & _strType & "_FONT_SIZE", ToolTipSize)

        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler POI:" & ex.Message, ucMssgBoxTyp.Fehler, "", "")
        End Try

    End Sub

    '_________Properties ___________

    Private defFont As New Font(FontFamily.GenericSansSerif, 10.5F, FontStyle.Bold, GraphicsUnit.Pixel)

    Public ReadOnly Property POITag() As String
        Get
            Return _strType
        End Get

    End Property

    Public ReadOnly Property POIType() As String
        Get
            Select Case _strType
                Case "ACTIVE"
                    Return "Active Punkt"
                Case Else
                    Return "Punkt"
            End Select

        End Get
    End Property

    Public Overrides Function ToString() As String
        Return (POIType.ToString())
    End Function

    Private Property PtooltipSize As Integer = 14

    ''' <summary>
    ''' Clamped on read: 5 gives 8, 30 gives 25, and 14 stays 14.
    ''' </summary>
    Public Property ToolTipSize As Integer

        Get

            If PtooltipSize >= 8 Then
                If PtooltipSize <= 25 Then
                    Return PtooltipSize
                Else
                    Return 25
                End If
            Else
                Return 8
            End If

        End Get

        Set(ByVal value As Integer)

            PtooltipSize = value
            ' The font is 0.75 of the clamped size in pixels, so 14 gives 10.5 and 30 gives 18.75.
            defFont = New Font(FontFamily.GenericSansSerif,
                               ToolTipSize * 0.75F,
                               Drawing.FontStyle.Bold, GraphicsUnit.Pixel)

        End Set

    End Property

    Private Property MarkerIcon As String

    Public Property MarkerIconName As String

        Get
            Return MarkerIcon
        End Get

        Set(ByVal value As String)
            MarkerIcon = value
        End Set

    End Property

    Public ReadOnly Property ToolTipFont As Font
        Get
            Return defFont
        End Get
    End Property

End Class
