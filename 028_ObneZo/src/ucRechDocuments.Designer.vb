<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucRechDocuments
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.xtcPdfDocuments = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpDocRechnung = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDocRechnung = New ValvaLia.ucPDF()
        Me.xtpDocLieferschein = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDocLieferschein = New ValvaLia.ucPDF()
        Me.xtpDocStorno = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDocStorno = New ValvaLia.ucPDF()
        Me.xtpDocument = New DevExpress.XtraTab.XtraTabPage()
        Me.ucDocument = New ValvaLia.ucPDF()
        CType(Me.xtcPdfDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcPdfDocuments.SuspendLayout()
        Me.xtpDocRechnung.SuspendLayout()
        Me.xtpDocLieferschein.SuspendLayout()
        Me.xtpDocStorno.SuspendLayout()
        Me.xtpDocument.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtcPdfDocuments
        '
        Me.xtcPdfDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcPdfDocuments.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        Me.xtcPdfDocuments.Location = New System.Drawing.Point(0, 0)
        Me.xtcPdfDocuments.Name = "xtcPdfDocuments"
        Me.xtcPdfDocuments.SelectedTabPage = Me.xtpDocRechnung
        Me.xtcPdfDocuments.Size = New System.Drawing.Size(488, 233)
        Me.xtcPdfDocuments.TabIndex = 3
        Me.xtcPdfDocuments.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDocRechnung, Me.xtpDocLieferschein, Me.xtpDocStorno, Me.xtpDocument})
        '
        'xtpDocRechnung
        '
        Me.xtpDocRechnung.Controls.Add(Me.ucDocRechnung)
        Me.xtpDocRechnung.Name = "xtpDocRechnung"
        Me.xtpDocRechnung.Size = New System.Drawing.Size(486, 208)
        Me.xtpDocRechnung.Text = "Rechnung$"
        '
        'ucDocRechnung
        '
        Me.ucDocRechnung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocRechnung.Location = New System.Drawing.Point(0, 0)
        Me.ucDocRechnung.Name = "ucDocRechnung"
        Me.ucDocRechnung.Size = New System.Drawing.Size(486, 208)
        Me.ucDocRechnung.TabIndex = 0
        '
        'xtpDocLieferschein
        '
        Me.xtpDocLieferschein.Controls.Add(Me.ucDocLieferschein)
        Me.xtpDocLieferschein.Name = "xtpDocLieferschein"
        Me.xtpDocLieferschein.Size = New System.Drawing.Size(486, 208)
        Me.xtpDocLieferschein.Text = "Lieferschein$"
        '
        'ucDocLieferschein
        '
        Me.ucDocLieferschein.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocLieferschein.Location = New System.Drawing.Point(0, 0)
        Me.ucDocLieferschein.Name = "ucDocLieferschein"
        Me.ucDocLieferschein.Size = New System.Drawing.Size(486, 208)
        Me.ucDocLieferschein.TabIndex = 0
        '
        'xtpDocStorno
        '
        Me.xtpDocStorno.Controls.Add(Me.ucDocStorno)
        Me.xtpDocStorno.Name = "xtpDocStorno"
        Me.xtpDocStorno.Size = New System.Drawing.Size(486, 208)
        Me.xtpDocStorno.Text = "Storno$"
        '
        'ucDocStorno
        '
        Me.ucDocStorno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocStorno.Location = New System.Drawing.Point(0, 0)
        Me.ucDocStorno.Name = "ucDocStorno"
        Me.ucDocStorno.Size = New System.Drawing.Size(486, 208)
        Me.ucDocStorno.TabIndex = 1
        '
        'xtpDocument
        '
        Me.xtpDocument.Controls.Add(Me.ucDocument)
        Me.xtpDocument.Name = "xtpDocument"
        Me.xtpDocument.Size = New System.Drawing.Size(486, 208)
        Me.xtpDocument.Text = "Document$"
        '
        'ucDocument
        '
        Me.ucDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocument.Location = New System.Drawing.Point(0, 0)
        Me.ucDocument.Name = "ucDocument"
        Me.ucDocument.Size = New System.Drawing.Size(486, 208)
        Me.ucDocument.TabIndex = 0
        '
        'ucRechDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xtcPdfDocuments)
        Me.Name = "ucRechDocuments"
        Me.Size = New System.Drawing.Size(488, 233)
        CType(Me.xtcPdfDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcPdfDocuments.ResumeLayout(False)
        Me.xtpDocRechnung.ResumeLayout(False)
        Me.xtpDocLieferschein.ResumeLayout(False)
        Me.xtpDocStorno.ResumeLayout(False)
        Me.xtpDocument.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtcPdfDocuments As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpDocRechnung As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDocLieferschein As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDocRechnung As ValvaLia.ucPDF
    Friend WithEvents ucDocLieferschein As ValvaLia.ucPDF
    Friend WithEvents xtpDocStorno As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDocStorno As ValvaLia.ucPDF
    Friend WithEvents xtpDocument As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDocument As ValvaLia.ucPDF
End Class
