' Builds user avatars for DevExpress HTML templates: a 96-pixel square photo when one exists,
' otherwise initials on a colour taken from the user id. GetUserFoto loads bytes through
' C_MessageNGData once per user and keeps the result in a shared dictionary. LoadFoto sends SVG
' bytes through DevExpress rendering and other bytes through GDI+, and both paths end in
' CropSquare.
Imports DevExpress.Utils.Html
Imports DevExpress.Utils.Svg
Imports DevExpress.LookAndFeel
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class C_MessageNGAvatar

    Private Const SIZE As Integer = 96

    ''' <summary>
    ''' Shared cache keyed by user id. A failed load stores Nothing, so that user is not loaded
    ''' again for the life of the process.
    ''' </summary>
    Private Shared ReadOnly _fotos As New Dictionary(Of Integer, Image)
    Private Shared ReadOnly _palette As String() = {
        "#2B7CD3", "#1E9E8C", "#E07A1F", "#8E5CC4",
        "#C63F5B", "#3C8D3F", "#5C6BC0", "#A1883B"}

    ''' <summary>
    ''' Only shows or hides the avatarImg and avatarInitials elements and colours the initials; an
    ''' element that is not found is skipped.
    ''' </summary>
    Friend Shared Sub ApplyToElement(pRoot As DxHtmlElement, pFoto As Image, pColor As String)

        If pRoot Is Nothing Then Exit Sub
        Dim imgElement As DxHtmlElement = pRoot.FindElementById("avatarImg")
        Dim initElement As DxHtmlElement = pRoot.FindElementById("avatarInitials")
        If pFoto IsNot Nothing Then
            If initElement IsNot Nothing Then initElement.Hidden = True
        Else
            If imgElement IsNot Nothing Then imgElement.Hidden = True
            If initElement IsNot Nothing Then initElement.Style.SetBackgroundColor(pColor)
        End If
    End Sub

    Public Shared Function GetUserFoto(pIdUser As Integer, pHasFoto As Boolean) As Image

        ' Users without a photo skip both the cache and the data load.
        If Not pHasFoto Then Return Nothing
        Dim cached As Image = Nothing
        If _fotos.TryGetValue(pIdUser, cached) Then Return cached
        cached = LoadFoto(pIdUser)
        _fotos(pIdUser) = cached
        Return cached

    End Function

    Public Shared Function GetColor(pId As Integer) As String

        ' Abs maps negative ids into the palette, so the same id always gets the same colour; for
        ' example, -11 gives 11 Mod 8 = 3, which is "#8E5CC4".
        Return _palette(Math.Abs(pId) Mod _palette.Length)

    End Function

    Private Shared Function LoadFoto(pIdUser As Integer) As Image

        ' Any exception from loading, decoding or drawing ends in Nothing, the same result as an
        ' empty photo.
        Try
            Dim vBytes As Byte() = C_MessageNGData.LoadUserFoto(pIdUser)
            If vBytes Is Nothing OrElse vBytes.Length = 0 Then Return Nothing
            ' SVG - apre DevExpress, renderiza a SIZE (scala leggibile, quadrato, squircle),
            '       produce una Image raster
            If IsSvg(vBytes) Then Return RenderSvg(vBytes)
            ' raster - centre-crop su quadrato
            Using msFoto As New MemoryStream(vBytes)
                Using imgSource As Image = Image.FromStream(msFoto)
                    Return CropSquare(imgSource)
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return Nothing

    End Function

    Private Shared Function IsSvg(pBytes As Byte()) As Boolean

        ' Only up to 512 bytes are decoded. After a BOM and whitespace are trimmed, any text
        ' starting with "<" counts as SVG.
        Dim attacco As String = Text.Encoding.UTF8.GetString(pBytes, 0, Math.Min(pBytes.Length, 512))
        Return attacco.TrimStart(ChrW(&HFEFF), " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab).StartsWith("<")

    End Function

    Private Shared Function RenderSvg(pBytes As Byte()) As Image

        Using ms As New MemoryStream(pBytes)
            Dim img As SvgImage = SvgImage.FromStream(ms)
            If img Is Nothing OrElse img.Width <= 0 OrElse img.Height <= 0 Then Return Nothing
            Dim palette = SvgPaletteHelper.GetSvgPalette(UserLookAndFeel.Default) ' normal state (the stand-in has no DevExpress.Utils.Drawing, whose name would hide System.Drawing)
            ' Scales so the shorter side reaches SIZE; for example, a 48x32 SVG gets 96/32 = 3,
            ' and CropSquare then trims the longer side.
            Dim scala As Double = CDbl(SIZE) / Math.Min(img.Width, img.Height)
            Using rendered As Image = New SvgBitmap(img).Render(palette,
                                                               scala,
                                                               DevExpress.Utils.DefaultBoolean.True,
                                                               DevExpress.Utils.DefaultBoolean.True)
                Return If(rendered Is Nothing, Nothing, CropSquare(rendered))
            End Using
        End Using

    End Function

    Private Shared Function CropSquare(pSource As Image) As Image

        Dim lato As Integer = Math.Min(pSource.Width, pSource.Height)
        ' For example, a 200x120 source gives lato 120 and a crop starting at (40, 0), which is
        ' stretched to 96x96. The source is not disposed here.
        Dim ritaglio As New Rectangle((pSource.Width - lato) \ 2, (pSource.Height - lato) \ 2, lato, lato)
        Dim out As New Bitmap(SIZE, SIZE)
        Using g As Graphics = Graphics.FromImage(out)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(pSource, New Rectangle(0, 0, SIZE, SIZE), ritaglio, GraphicsUnit.Pixel)
        End Using
        Return out

    End Function

    Public Shared Function Initials(pName As String) As String

        ' "mario.rossi" gives "MR", "anna" gives "AN", "x" gives "X", and Nothing or a name made
        ' only of separators gives "?".
        Dim parti As String() = (If(pName, "")).Split({" "c, "."c, "-"c, "_"c}, StringSplitOptions.RemoveEmptyEntries)
        If parti.Length = 0 Then Return "?"
        If parti.Length = 1 Then Return parti(0).Substring(0, Math.Min(2, parti(0).Length)).ToUpper()
        Return (parti(0).Substring(0, 1) & parti(1).Substring(0, 1)).ToUpper()

    End Function

End Class
