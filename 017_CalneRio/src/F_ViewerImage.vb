Imports System.IO

''' <summary>
''' Written from its callers (the document form, the GTO and OBRINO maps; no part holds it): shows an image, given as
''' the bytes stored in the database or as an Image, in a dialog.
''' </summary>
Public Class F_ViewerImage
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents pbImage As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}

    Public Sub New()
        Controls.Add(pbImage)
        Size = New Size(900, 700)
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Sub Run(pImage As Byte())
        Using ms As New MemoryStream(pImage)
            Run(Image.FromStream(ms))
        End Using
    End Sub

    Public Sub Run(pImage As Image)
        pbImage.Image = New Bitmap(pImage)
        ShowDialog()
    End Sub

End Class
