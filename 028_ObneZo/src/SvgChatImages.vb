' Written for the build from its callers (ucAIAssistantChat, F_AI_Assistant): the icons the chat's HTML templates
' name in their img tags (src='Attach', src='Close'). The program's SVG icon files are not in the repo: the images
' are blank ones under those names.
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg

Public NotInheritable Class SvgChatImages
    Private Shared m_SvgImages As SvgImageCollection

    Public Shared ReadOnly Property SvgImages As SvgImageCollection
        Get
            If m_SvgImages Is Nothing Then
                Dim xImages As New SvgImageCollection()
                xImages.Add("Attach", New SvgImage())
                xImages.Add("Close", New SvgImage())
                m_SvgImages = xImages
            End If
            Return m_SvgImages
        End Get
    End Property
End Class
