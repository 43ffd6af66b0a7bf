' Builds PDF encryption settings from a user control holding two password boxes and five
' drop-downs. The constructor fills each drop-down with three entries whose stored values are
' DevExpress PDF enum members, then picks a default so every drop-down starts with a selection.
' The encrypt property reads the current control values on each access and turns them into a new
' PdfEncryptionOptions, or warns the user and returns Nothing when no password was typed.
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors

Public Class ucPDF_Password
    Public Sub New()
        Me.InitializeComponent()
        ' Each item pairs a display caption with the enum value that EditValue later yields; the
        ' third argument is the image index, which is 0 for all items here.
        Me.cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ARC4", PdfEncryptionAlgorithm.RC4, 0))
        Me.cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("128-bit AES", PdfEncryptionAlgorithm.Aes128, 0))
        Me.cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("256-bit AES", PdfEncryptionAlgorithm.Aes256, 0))
        ' Index 1 is the second item added, so 128-bit AES is the default algorithm.
        Me.cbAlgorithm.SelectedIndex = 1
        Me.cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentPrintingPermissions.None, 0))
        Me.cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Low quality", PdfDocumentPrintingPermissions.LowQualityPrinting, 0))
        Me.cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentPrintingPermissions.FullPrinting, 0))
        ' Index 2 is the last item in each permission list, so printing and the three lists below
        ' all start with the fullest permission.
        Me.cbPrinting.SelectedIndex = 2
        Me.cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentDataExtractionPermissions.None, 0))
        Me.cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Accessibility", PdfDocumentDataExtractionPermissions.Accessibility, 0))
        Me.cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentDataExtractionPermissions.All, 0))
        Me.cbDataExtraction.SelectedIndex = 2
        Me.cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentModificationPermissions.None, 0))
        Me.cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Document assembling", PdfDocumentModificationPermissions.Assembly, 0))
        Me.cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentModificationPermissions.All, 0))
        Me.cbModifying.SelectedIndex = 2
        Me.cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentInteractivityPermissions.None, 0))
        Me.cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Form filling and signing", PdfDocumentInteractivityPermissions.FormFilling, 0))
        Me.cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentInteractivityPermissions.All, 0))
        Me.cbInteractivity.SelectedIndex = 2
    End Sub

    ' Property to retrieve encryption options
    Public ReadOnly Property encrypt As PdfEncryptionOptions
        Get
            ' Read fresh on every get, so the result reflects what is on screen at the moment of
            ' access.
            Dim ownerPassword As String = Me.teOwnerPassword.Text
            Dim userPassword As String = Me.teUserPassword.Text

            ' One password alone is enough; the request is rejected only when both are empty.
            If String.IsNullOrEmpty(ownerPassword) AndAlso String.IsNullOrEmpty(userPassword) Then
                XtraMessageBox.Show(Me, "Please specify at least one password to protect the document.", "PDF Password Protection")
                ' Callers must test for Nothing, since the warning is shown here and no options
                ' object is built.
                Return Nothing
            End If

            ' The casts rely on EditValue holding the enum value of the selected item, as set up
            ' in the constructor.
            Return New PdfEncryptionOptions() With {
                .OwnerPasswordString = ownerPassword,
                .UserPasswordString = userPassword,
                .Algorithm = CType(Me.cbAlgorithm.EditValue, PdfEncryptionAlgorithm),
                .PrintingPermissions = CType(Me.cbPrinting.EditValue, PdfDocumentPrintingPermissions),
                .DataExtractionPermissions = CType(Me.cbDataExtraction.EditValue, PdfDocumentDataExtractionPermissions),
                .ModificationPermissions = CType(Me.cbModifying.EditValue, PdfDocumentModificationPermissions),
                .InteractivityPermissions = CType(Me.cbInteractivity.EditValue, PdfDocumentInteractivityPermissions)
            }
        End Get
    End Property
End Class
