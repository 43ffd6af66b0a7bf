' Resolves an SVG icon for each task lookup entry and loads such entries into an image combo box.
' GetLookupImage first asks the named-resource icon store, and if that yields nothing it falls
' back to GetFixedImage. GetFixedImage fills the lookup's colour into one of two built-in SVG
' templates and caches the result by type and colour. FillImageComboBox rebuilds the editor's
' items and image collection together, so each item's image index points at its own image.
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports ObraBex
Imports MidetorSVGImageGallery

Public Class C_AufgabeNGImages

#Region "Fields"
    ''' <summary>
    ''' Token inside both SVG templates that GetFixedImage replaces with an HTML colour string.
    ''' </summary>
    Private Const COLOR_PLACEHOLDER As String = "#COLOR#"
    Private Const SVG_STATUS As String = "<svg x=""0px"" y=""0px"" viewBox=""0 0 32 32"" version=""1.1"" xmlns=""http://www.w3.org/2000/svg"" style=""enable-background:new 0 0 32 32""><style type=""text/css"">.Black{fill:#727272;}</style><path d=""M8,4H5C4.4,4,4,4.4,4,5v22c0,0.5,0.4,1,1,1h2c0.6,0,1-0.5,1-1V4z"" class=""Black"" /><polygon points=""28,20 10,20 10,4 28,4 20,12"" fill=""#COLOR#"" /></svg>"
    Private Const SVG_PRIORITY As String = "<svg x=""0px"" y=""0px"" viewBox=""0 0 32 32"" version=""1.1"" xmlns=""http://www.w3.org/2000/svg"" style=""enable-background:new 0 0 32 32""><path d=""M6.7,15.3l8.6-8.6c0.4-0.4,1-0.4,1.4,0l8.6,8.6c0.4,0.4,0.4,1,0,1.4l-8.6,8.6c-0.4,0.4-1,0.4-1.4,0l-8.6-8.6C6.3,16.3,6.3,15.7,6.7,15.3z"" fill=""#COLOR#"" /></svg>"
    ''' <summary>
    ''' Shared by all callers, and nothing ever removes its entries.
    ''' </summary>
    Private Shared ReadOnly _fixedImages As New Dictionary(Of String, SvgImage)
#End Region ' Fields

#Region "Methods"
    Public Shared Function GetImage(ByVal pName As String) As SvgImage
        ' A null or empty name skips the resource store, so GetLookupImage falls through to the
        ' fixed image.
        If String.IsNullOrEmpty(pName) Then Return Nothing

        Return C_ResIconsSVG.GetImageByName(pName)
    End Function
    Public Shared Function GetLookupImage(ByVal pLookup As AufgabeNGLookupItem) As SvgImage
        If pLookup Is Nothing Then
            Return Nothing
        End If

        Dim fileImage As SvgImage = GetImage(pLookup.SvgImgName)
        If fileImage Is Nothing = False Then
            Return fileImage
        End If

        Return GetFixedImage(pLookup.Typ, C_AufgabeNG.GetLookupColor(pLookup))
    End Function
    Private Shared Function GetFixedImage(ByVal pTyp As AufgabeNGLookupTyp, ByVal pColor As Color) As SvgImage
        ' The key uses the full ARGB value, so Status with Color.Red gives "Status_-65536".
        Dim key As String = $"{pTyp}_{pColor.ToArgb}"

        Dim image As SvgImage = Nothing
        If _fixedImages.TryGetValue(key, image) Then
            Return image
        End If

        ' Every type other than Status uses the priority template.
        Dim svg As String = If(pTyp = AufgabeNGLookupTyp.Status, SVG_STATUS, SVG_PRIORITY)
        ' Alpha is dropped before formatting, so the colour text is plain RGB, such as "#FF0000"
        ' for red.
        svg = svg.Replace(COLOR_PLACEHOLDER, ColorTranslator.ToHtml(Color.FromArgb(pColor.R, pColor.G, pColor.B)))

        Using stream As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(svg))
            image = SvgImage.FromStream(stream)
        End Using

        _fixedImages(key) = image
        Return image
    End Function
    Public Shared Sub FillImageComboBox(ByVal pRepository As RepositoryItemImageComboBox, ByVal pImages As SvgImageCollection, ByVal pLookup As IEnumerable(Of AufgabeNGLookupItem))
        pRepository.Items.Clear()
        pImages.Clear()

        For Each lookup As AufgabeNGLookupItem In pLookup
            ' Stays -1 when the entry has no image, so its item shows none.
            Dim imageIdx As Integer = -1
            Dim image As SvgImage = GetLookupImage(lookup)
            If image Is Nothing = False Then
                pImages.Add($"{lookup.Typ}_{lookup.Id}", image)
                ' The image was just appended, so its index is the last position.
                imageIdx = pImages.Count - 1
            End If

            pRepository.Items.Add(New ImageComboBoxItem(lookup.Caption, lookup.Id, imageIdx))
        Next

        ' Assigned after filling so the stored indices refer to this collection.
        pRepository.SmallImages = pImages
    End Sub
#End Region ' Methods

End Class
