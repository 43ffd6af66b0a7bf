' Builds a DevExpress PdfSignature from a certificate the user picks in a list box, plus a visible
' signature image. Run must be called first. It stores the page size used to place the signature
' box, and it fills the list from the current user's personal certificate store. The certificate
' button can append a certificate loaded from a file, and it selects that entry. The signature
' property then reads the selected entry, the picture from the image editor (or a drawn
' placeholder) and the three text boxes.
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO
Imports DevExpress.Pdf
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class ucPDF_Signature
   ''' <summary>
   ''' Page size passed to Run. Both stay 0 until Run is called, which would put the signature box
   ''' at negative coordinates.
   ''' </summary>
   Private pageHeight As Integer = 0
   Private pageWith As Integer = 0
   Public Sub New()
      InitializeComponent()
   End Sub
   Public ReadOnly Property signature As PdfSignature
      Get
         ' Needs a selected list entry; with none, SelectedItem is Nothing and reading Cert
         ' throws.
         Dim cert As X509Certificate2 = DirectCast(lbCerts.SelectedItem, CertItem).Cert
         Dim pSig_Width As Integer = 250
         Dim pSig_Height As Integer = 90
         ' The box is 250 by 90, anchored at (page width - 260, page height - 10); for a 595 by
         ' 842 page that is (335, 832).
         Dim rSignature As PdfOrientedRectangle = New PdfOrientedRectangle(New PdfPoint(pageWith - pSig_Width - 10, pageHeight - 10), pSig_Width, pSig_Height, 0)

         Dim imageArray As Byte()
         Dim pic As Image = TryCast(imagePictureEdit.EditValue, Image)
         ' Without a user image, a white 250 by 90 bitmap is drawn with the certificate subject
         ' centred in red text.
         If pic Is Nothing Then
            Dim rectangle As Rectangle = New Rectangle(0, 0, pSig_Width, pSig_Height)
            Using controlGraphics As Drawing.Graphics = CreateGraphics()
               pic = New Bitmap(rectangle.Width, rectangle.Height, controlGraphics)
            End Using
            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(pic)
            g.FillRectangle(Brushes.White, rectangle)
            Dim sf = New StringFormat()
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center

            Using signFont As Font = New Font("Buxton Sketch", 12, FontStyle.Bold)
               g.DrawString("Signed by " & cert.Subject, signFont, Brushes.IndianRed, rectangle, sf)
            End Using
            g.Dispose()
         End If

         Using memoryStream As MemoryStream = New MemoryStream()
            pic.Save(memoryStream, System.Drawing.Imaging.ImageFormat.Png)
            imageArray = memoryStream.ToArray()
         End Using

         Using memoryStream As MemoryStream = New MemoryStream()
            pic.Save(memoryStream, ImageFormat.Png)
            imageArray = memoryStream.ToArray()
         End Using

         ' The image bytes are PNG, and the 1 is the page number the signature appearance goes on.
         Dim result As PdfSignature = New PdfSignature(cert, imageArray, 1, rSignature)
         result.Location = teLocation.Text
         result.ContactInfo = teContactInfo.Text
         result.Reason = teReason.Text
         Return result
      End Get
   End Property

   Private Function SelectCertificates() As X509Certificate2Collection
      Dim store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
      Try
         ' OpenExistingOnly makes the open fail instead of creating the store when it does not
         ' exist.
         store.Open(OpenFlags.OpenExistingOnly)
         Dim certificates = store.Certificates
         ' Keeps only certificates valid at this moment and, because validOnly is True, only those
         ' that pass chain validation; the next filter also requires the digital signature key
         ' usage.
         certificates = certificates.Find(X509FindType.FindByTimeValid, Date.Now, True)
         certificates = certificates.Find(X509FindType.FindByKeyUsage, X509KeyUsageFlags.DigitalSignature, True)
         Return certificates
      Finally
         store.Close()
      End Try
   End Function

   Private Class CertItem
      Public Property Name As String
      Public Property Cert As X509Certificate2
      ''' <summary>
      ''' The list box shows each entry by this text, which is the certificate subject.
      ''' </summary>
      Public Overrides Function ToString() As String
         Return Name
      End Function
   End Class

   Public Sub Run(_pageWith As Integer, _pageHeight As Integer)
      pageWith = _pageWith
      pageHeight = _pageHeight
      ' Entries are appended, so calling Run twice lists the store certificates twice.
      For Each cert In SelectCertificates()
         lbCerts.Items.Add(New CertItem() With {.Name = cert.Subject, .Cert = cert})
      Next
      lbCerts.DisplayMember = "Subject"
   End Sub

   Private Sub OnButtonNewCertificateClick(ByVal sender As Object, ByVal e As EventArgs) Handles buttonNewCertificate.Click
      Using openCertificateDialog As OpenFileDialog = New OpenFileDialog()
         openCertificateDialog.Filter = "X.509 Certificate (*.cer; *.crt, *.pfx)|*.cer;*.crt;*.pfx"
         openCertificateDialog.RestoreDirectory = True
         If openCertificateDialog.ShowDialog() <> DialogResult.OK Then Return
         ' A .cer or .crt file loads without a private key. A password-protected .pfx throws here
         ' and lands in the password prompt; any other load failure is reported as it is.
         Try
            Dim certificate = New X509Certificate2(openCertificateDialog.FileName)
            If certificate.HasPrivateKey Then
               AddCertificate(certificate)
            Else
               XtraMessageBox.Show("The certificate must contain a private key.", "Invalid certificate", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
         Catch loadError As Exception
            Dim isPfx As Boolean = False
            Try
               ' If the content type cannot be read, isPfx stays False and the original load error
               ' is shown.
               isPfx = X509Certificate2.GetCertContentType(openCertificateDialog.FileName) = X509ContentType.Pfx
            Catch
            End Try
            If Not isPfx Then
               XtraMessageBox.Show(loadError.Message, "Invalid certificate", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Return
            End If
            ' Any failure in this block, including a wrong password thrown by the constructor,
            ' shows the incorrect-password message; cancelling the prompt adds nothing.
            Try
               Dim f As F_PDF_Signature_Password = New F_PDF_Signature_Password(openCertificateDialog.FileName)
               If f.ShowDialog() = DialogResult.OK Then
                  Dim certificate = New X509Certificate2(openCertificateDialog.FileName, f.Password)
                  AddCertificate(certificate)
               End If
            Catch
               XtraMessageBox.Show("The password for the certificate is incorrect.", "Incorrect password", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
         End Try
      End Using
   End Sub

   Private Sub AddCertificate(ByVal pNewCert As X509Certificate2)
      lbCerts.Items.Add(New CertItem() With {.Name = pNewCert.Subject, .Cert = pNewCert})
      ' Selecting the new entry makes it the one the signature property signs with.
      lbCerts.SelectedIndex = lbCerts.Items.Count - 1
   End Sub
End Class
