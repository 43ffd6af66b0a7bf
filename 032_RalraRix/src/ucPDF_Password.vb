' A user control that collects PDF password-protection settings (owner and user passwords, an
' encryption algorithm and four permission levels) and turns them into a DevExpress
' PdfEncryptionOptions. The constructor fills each combo box with items whose values are library
' enum members and then picks defaults. The encrypt property reads those values back and casts
' them to the matching enum types, so each combo's item values must stay of that type. Callers
' read encrypt after the user fills in the form, and a Nothing result means a message has already
' been shown.
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors

Public Class ucPDF_Password

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Each item stores the enum member as its value, with image index 0, so the combo's
        ' EditValue later yields that member for the cast in encrypt.
        cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ARC4", PdfEncryptionAlgorithm.Arc4, 0))
        cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("128-bit AES", PdfEncryptionAlgorithm.Aes128, 0))
        cbAlgorithm.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("256-bit AES", PdfEncryptionAlgorithm.Aes256, 0))
        ' Items are added in the order ARC4, 128-bit AES, 256-bit AES, so index 1 makes 128-bit
        ' AES the default.
        cbAlgorithm.SelectedIndex = 1

        cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentPrintingPermissions.NotAllowed, 0))
        cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Low quality", PdfDocumentPrintingPermissions.LowQuality, 0))
        cbPrinting.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentPrintingPermissions.Allowed, 0))
        ' Index 2 is the third item, "Allowed", and the permission combos below use the same
        ' order, so every permission defaults to fully allowed.
        cbPrinting.SelectedIndex = 2

        cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentDataExtractionPermissions.NotAllowed, 0))
        cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Accessibility", PdfDocumentDataExtractionPermissions.Accessibility, 0))
        cbDataExtraction.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentDataExtractionPermissions.Allowed, 0))
        cbDataExtraction.SelectedIndex = 2

        cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentModificationPermissions.NotAllowed, 0))
        cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Document assembling", PdfDocumentModificationPermissions.DocumentAssembling, 0))
        cbModifying.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentModificationPermissions.Allowed, 0))
        cbModifying.SelectedIndex = 2

        cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Not allowed", PdfDocumentInteractivityPermissions.NotAllowed, 0))
        cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Form filling and signing", PdfDocumentInteractivityPermissions.FormFieldFillingAndSigning, 0))
        cbInteractivity.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Allowed", PdfDocumentInteractivityPermissions.Allowed, 0))
        cbInteractivity.SelectedIndex = 2
    End Sub

    ' return a valid (filled out with the passwords) instance of PdfEncryptionOptions,
    ' or Nothing i.o. error (e.g. no password given)
    Public ReadOnly Property encrypt As PdfEncryptionOptions
        Get
            ' Reading the text fields on each access means the result always reflects the
            ' controls' current state.
            Dim owner As String = teOwnerPassword.Text
            Dim user As String = teUserPassword.Text

            ' Only the case where both passwords are empty is rejected: owner "x" with an empty
            ' user password still yields options whose user password is empty.
            If String.IsNullOrEmpty(owner) AndAlso String.IsNullOrEmpty(user) Then
                ' Passing Me makes this control the owner of the message box.
                XtraMessageBox.Show(Me, "Please specify at least one password to protect the document.", "PDF Password Protection")
                Return Nothing
            Else
                Return New PdfEncryptionOptions With {
                    .OwnerPasswordString = owner,
                    .UserPasswordString = user,
                    .Algorithm = CType(cbAlgorithm.EditValue, PdfEncryptionAlgorithm),
                    .PrintingPermissions = CType(cbPrinting.EditValue, PdfDocumentPrintingPermissions),
                    .DataExtractionPermissions = CType(cbDataExtraction.EditValue, PdfDocumentDataExtractionPermissions),
                    .ModificationPermissions = CType(cbModifying.EditValue, PdfDocumentModificationPermissions),
                    .InteractivityPermissions = CType(cbInteractivity.EditValue, PdfDocumentInteractivityPermissions)
                }
            End If

        End Get
    End Property

End Class
