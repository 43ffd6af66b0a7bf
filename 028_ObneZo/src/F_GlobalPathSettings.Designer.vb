<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_GlobalPathSettings
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_GlobalPathSettings))
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.ucPathAusdruckeTemp = New ObraBex.ucPathChooser()
        Me.UcPathAdresseDokumenten = New ObraBex.ucPathChooser()
        Me.ucPathTemplates = New ObraBex.ucPathChooser()
        Me.ucPathObneZoPortServices = New ObraBex.ucPathChooser()
        Me.ucPathWPV_Import = New ObraBex.ucPathChooser()
        Me.ucPathWPV_Export = New ObraBex.ucPathChooser()
        Me.ucPathADR_Import = New ObraBex.ucPathChooser()
        Me.ucPathADR_Export = New ObraBex.ucPathChooser()
        Me.ucPathADR_ExportCsv = New ObraBex.ucPathChooser()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(215, 195)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 1004
        Me.btnOK.Text = "OK$"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(290, 195)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 1005
        Me.btnCancel.Text = "Abbrechen$"
        '
        'ucPathAusdruckeTemp
        '
        Me.ucPathAusdruckeTemp.Location = New System.Drawing.Point(5, 5)
        Me.ucPathAusdruckeTemp.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathAusdruckeTemp.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathAusdruckeTemp.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathAusdruckeTemp.Name = "ucPathAusdruckeTemp"
        Me.ucPathAusdruckeTemp.Size = New System.Drawing.Size(360, 20)
        Me.ucPathAusdruckeTemp.TabIndex = 1
        Me.ucPathAusdruckeTemp.ValueCaption = "Ausdrucke Temp$"
        '
        'UcPathAdresseDokumenten
        '
        Me.UcPathAdresseDokumenten.Location = New System.Drawing.Point(5, 25)
        Me.UcPathAdresseDokumenten.Margin = New System.Windows.Forms.Padding(0)
        Me.UcPathAdresseDokumenten.MaximumSize = New System.Drawing.Size(380, 20)
        Me.UcPathAdresseDokumenten.MinimumSize = New System.Drawing.Size(340, 20)
        Me.UcPathAdresseDokumenten.Name = "UcPathAdresseDokumenten"
        Me.UcPathAdresseDokumenten.Size = New System.Drawing.Size(360, 20)
        Me.UcPathAdresseDokumenten.TabIndex = 3
        Me.UcPathAdresseDokumenten.ValueCaption = "Adresse Dokumenten$"
        '
        'ucPathTemplates
        '
        Me.ucPathTemplates.Location = New System.Drawing.Point(5, 45)
        Me.ucPathTemplates.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathTemplates.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathTemplates.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathTemplates.Name = "ucPathTemplates"
        Me.ucPathTemplates.Size = New System.Drawing.Size(360, 20)
        Me.ucPathTemplates.TabIndex = 4
        Me.ucPathTemplates.ValueCaption = "Templates$"
        '
        'ucPathObneZoPortServices
        '
        Me.ucPathObneZoPortServices.Location = New System.Drawing.Point(5, 65)
        Me.ucPathObneZoPortServices.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathObneZoPortServices.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathObneZoPortServices.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathObneZoPortServices.Name = "ucPathObneZoPortServices"
        Me.ucPathObneZoPortServices.Size = New System.Drawing.Size(360, 20)
        Me.ucPathObneZoPortServices.TabIndex = 5
        Me.ucPathObneZoPortServices.ValueCaption = "ObneZoPortServices$"
        '
        'ucPathWPV_Import
        '
        Me.ucPathWPV_Import.Location = New System.Drawing.Point(5, 85)
        Me.ucPathWPV_Import.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathWPV_Import.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathWPV_Import.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathWPV_Import.Name = "ucPathWPV_Import"
        Me.ucPathWPV_Import.Size = New System.Drawing.Size(360, 20)
        Me.ucPathWPV_Import.TabIndex = 6
        Me.ucPathWPV_Import.ValueCaption = "WPV-Import-Verzeichnis$"
        '
        'ucPathWPV_Export
        '
        Me.ucPathWPV_Export.Location = New System.Drawing.Point(5, 105)
        Me.ucPathWPV_Export.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathWPV_Export.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathWPV_Export.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathWPV_Export.Name = "ucPathWPV_Export"
        Me.ucPathWPV_Export.Size = New System.Drawing.Size(360, 20)
        Me.ucPathWPV_Export.TabIndex = 7
        Me.ucPathWPV_Export.ValueCaption = "WPV-Export-Verzeichnis$"
        '
        'ucPathADR_Import
        '
        Me.ucPathADR_Import.Location = New System.Drawing.Point(5, 125)
        Me.ucPathADR_Import.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathADR_Import.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathADR_Import.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathADR_Import.Name = "ucPathADR_Import"
        Me.ucPathADR_Import.Size = New System.Drawing.Size(360, 20)
        Me.ucPathADR_Import.TabIndex = 8
        Me.ucPathADR_Import.ValueCaption = "Adr.Import-Verzeichnis$"
        '
        'ucPathADR_Export
        '
        Me.ucPathADR_Export.Location = New System.Drawing.Point(5, 145)
        Me.ucPathADR_Export.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathADR_Export.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathADR_Export.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathADR_Export.Name = "ucPathADR_Export"
        Me.ucPathADR_Export.Size = New System.Drawing.Size(360, 20)
        Me.ucPathADR_Export.TabIndex = 9
        Me.ucPathADR_Export.ValueCaption = "Adr.Export-Verzeichnis$"
        '
        'ucPathADR_ExportCsv
        '
        Me.ucPathADR_ExportCsv.Location = New System.Drawing.Point(5, 165)
        Me.ucPathADR_ExportCsv.Margin = New System.Windows.Forms.Padding(0)
        Me.ucPathADR_ExportCsv.MaximumSize = New System.Drawing.Size(380, 20)
        Me.ucPathADR_ExportCsv.MinimumSize = New System.Drawing.Size(340, 20)
        Me.ucPathADR_ExportCsv.Name = "ucPathADR_ExportCsv"
        Me.ucPathADR_ExportCsv.Size = New System.Drawing.Size(360, 20)
        Me.ucPathADR_ExportCsv.TabIndex = 10
        Me.ucPathADR_ExportCsv.ValueCaption = "Adr.Export - Csv$"
        '
        'F_GlobalPathSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(399, 225)
        Me.Controls.Add(Me.ucPathADR_ExportCsv)
        Me.Controls.Add(Me.ucPathADR_Export)
        Me.Controls.Add(Me.ucPathADR_Import)
        Me.Controls.Add(Me.ucPathWPV_Export)
        Me.Controls.Add(Me.ucPathWPV_Import)
        Me.Controls.Add(Me.ucPathObneZoPortServices)
        Me.Controls.Add(Me.ucPathTemplates)
        Me.Controls.Add(Me.UcPathAdresseDokumenten)
        Me.Controls.Add(Me.ucPathAusdruckeTemp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_GlobalPathSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Globale Pfadangaben$"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ucPathAusdruckeTemp As ObraBex.ucPathChooser
    Friend WithEvents UcPathAdresseDokumenten As ObraBex.ucPathChooser
    Friend WithEvents ucPathTemplates As ObraBex.ucPathChooser
    Friend WithEvents ucPathObneZoPortServices As ObraBex.ucPathChooser
    Friend WithEvents ucPathWPV_Import As ObraBex.ucPathChooser
    Friend WithEvents ucPathWPV_Export As ObraBex.ucPathChooser
    Friend WithEvents ucPathADR_Import As ObraBex.ucPathChooser
    Friend WithEvents ucPathADR_Export As ObraBex.ucPathChooser
    Friend WithEvents ucPathADR_ExportCsv As ObraBex.ucPathChooser
End Class
