' Lets the user pick a signing certificate and builds a DevExpress PDF signature from it. Run must
' come first: it stores the page size and fills the list with certificates from the current user's
' personal store, and the button handler can add more from a file. The signature property reads
' the selected list entry, the page size and the text fields. It uses the image from the picture
' editor, or draws a text image when that editor is empty.
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors
Imports System.Diagnostics.CodeAnalysis
Imports System
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class ucPDF_Signature

    ''' <summary>
    ''' List entry that pairs a certificate with the text the list shows; ToString returns Name, so
    ''' the list shows the certificate subject.
    ''' </summary>
    Private Class CertItem
        Public Property Name As String
        Public Property Cert As Security.Cryptography.X509Certificates.X509Certificate2
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>
    ''' Page size set by Run; while it is still 0, the signature rectangle gets a negative x.
    ''' </summary>
    Private pageHeight As Integer = 0
    Private pageWith As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Needs a selected certificate: with no selection the cast yields Nothing and reading Cert
    ''' throws.
    ''' </summary>
    Public ReadOnly Property signature As PdfSignature
        Get
            Dim cert As X509Certificate2 = CType(lbCerts.SelectedItem, CertItem).Cert
            Dim signatureWidth As Integer = 250
            Dim signatureHeight As Integer = 90
            Const signatureMargin As Integer = 10
            ' The 250 x 90 box sits 10 units in from the right and top edges; on a 595 x 842 page
            ' the point is (595-250-10, 842-10) = (335, 832).
            Dim signatureRect As New PdfOrientedRectangle(New PdfPoint(pageWith - signatureWidth - signatureMargin, pageHeight - signatureMargin), signatureWidth, signatureHeight, 0)
            Dim signatureImage As Byte()
            Dim img As Image = TryCast(imagePictureEdit.EditValue, Image)
            ' Only a bitmap made here is disposed at the end; an image taken from the picture
            ' editor stays owned by that editor.
            Dim ownsImg As Boolean = img Is Nothing
            If img Is Nothing Then
                Dim area As New Rectangle(0, 0, signatureWidth, signatureHeight)
                Using cg As Graphics = CreateGraphics()
                    ' The bitmap is created from this control's Graphics, so it takes its
                    ' resolution from the screen.
                    img = New Bitmap(area.Width, area.Height, cg)
                End Using
                Using gr As Graphics = Graphics.FromImage(img)
                    gr.FillRectangle(Brushes.White, area)
                    Dim format As StringFormat = New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Using fnt As New Font("Buxton Sketch", 12.0F, FontStyle.Bold)
                        gr.DrawString("Signed by " & cert.Subject, fnt, Brushes.IndianRed, area, format)
                    End Using
                End Using
            End If
            Using ms As MemoryStream = New MemoryStream()
                img.Save(ms, Imaging.ImageFormat.Png)
                signatureImage = ms.ToArray
            End Using
            Using ms As MemoryStream = New MemoryStream
                img.Save(ms, Imaging.ImageFormat.Png)
                signatureImage = ms.ToArray
            End Using
            If ownsImg Then img.Dispose()
            ' The signature is placed on page 1, and the three text fields fill its location,
            ' contact and reason entries.
            Return New PdfSignature(cert, signatureImage, 1, signatureRect) With {
            .Location = teLocation.Text,
            .ContactInfo = teContactInfo.Text,
            .Reason = teReason.Text
        }
        End Get
    End Property

    ''' <summary>
    ''' The True argument makes each Find keep only certificates whose chain validates. The first
    ''' pass keeps those valid at the current time, and the second keeps those allowing digital
    ''' signatures.
    ''' </summary>
    Private Function SelectCertificates() As X509Certificate2Collection
        ' OpenExistingOnly opens the store without creating it if it is missing.
        Using store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.OpenExistingOnly)
            Dim validCertificates As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByTimeValid, DateTime.Now, True)
            Return validCertificates.Find(X509FindType.FindByKeyUsage, X509KeyUsageFlags.DigitalSignature, True)
        End Using
    End Function

    ''' <summary>
    ''' Entries are appended, so each call adds the store's certificates to the list again.
    ''' </summary>
    Public Sub Run(_pageWith As Integer, _pageHeight As Integer)
        pageWith = _pageWith
        pageHeight = _pageHeight
        For Each cert As X509Certificate2 In SelectCertificates()
            lbCerts.Items.Add(New CertItem() With {.Name = cert.Subject, .Cert = cert})
        Next
        lbCerts.DisplayMember = "Subject"
    End Sub

    Private Sub OnButtonNewCertificateClick(sender As Object, e As EventArgs) Handles buttonNewCertificate.Click
        Using dlg As OpenFileDialog = New OpenFileDialog()
            dlg.Filter = "X.509 Certificate (*.cer; *.crt, *.pfx)|*.cer;*.crt;*.pfx"
            dlg.RestoreDirectory = True
            If dlg.ShowDialog() = DialogResult.OK Then
                Try
                    ' A file that loads but has no private key cannot sign and is rejected. A
                    ' PKCS#12 file that fails to load goes on to the password prompt; any other
                    ' load failure is reported as it is.
                    Dim cert As X509Certificate2 = X509CertificateLoader.LoadCertificateFromFile(dlg.FileName)
                    If cert.HasPrivateKey Then
                        AddCertificate(cert)
                    Else
                        XtraMessageBox.Show("The certificate must contain a private key.", "Invalid certificate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch loadError As Exception
                    ' If the content type itself cannot be read, isPfx stays False and the
                    ' original load error is shown.
                    Dim isPfx As Boolean = False
                    Try
                        isPfx = X509Certificate2.GetCertContentType(dlg.FileName) = X509ContentType.Pfx
                    Catch
                    End Try
                    If Not isPfx Then
                        XtraMessageBox.Show(loadError.Message, "Invalid certificate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                    Try
                        ' Cancelling the password form adds nothing and shows no message.
                        Using pwdForm As New F_PDF_Signature_Password(dlg.FileName)
                            If pwdForm.ShowDialog() = DialogResult.OK Then
                                ' Any failure here is reported as a wrong password.
                                Dim cert As X509Certificate2 = X509CertificateLoader.LoadPkcs12FromFile(dlg.FileName, pwdForm.Password)
                                AddCertificate(cert)
                            End If
                        End Using
                    Catch
                        XtraMessageBox.Show("The password for the certificate is incorrect.", "Incorrect password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End Try
            End If
        End Using
    End Sub

    Private Sub AddCertificate(newCert As X509Certificate2)
        lbCerts.Items.Add(New CertItem() With {.Name = newCert.Subject, .Cert = newCert})
        ' Selects the new entry, so the next signature read uses this certificate.
        lbCerts.SelectedIndex = lbCerts.Items.Count - 1
    End Sub
End Class
