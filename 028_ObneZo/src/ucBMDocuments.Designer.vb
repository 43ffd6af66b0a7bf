<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBMDocuments
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.xtcPdfDocuments = New DevExpress.XtraTab.XtraTabControl
        Me.xtpDocKunde = New DevExpress.XtraTab.XtraTabPage
        Me.ucDocKunde = New ObneZo.ucPDF
        Me.xtpDocTransp = New DevExpress.XtraTab.XtraTabPage
        Me.ucDocTransp = New ObneZo.ucPDF
        CType(Me.xtcPdfDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcPdfDocuments.SuspendLayout()
        Me.xtpDocKunde.SuspendLayout()
        Me.xtpDocTransp.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtcPdfDocuments
        '
        Me.xtcPdfDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcPdfDocuments.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        Me.xtcPdfDocuments.Location = New System.Drawing.Point(0, 0)
        Me.xtcPdfDocuments.Name = "xtcPdfDocuments"
        Me.xtcPdfDocuments.SelectedTabPage = Me.xtpDocKunde
        Me.xtcPdfDocuments.Size = New System.Drawing.Size(488, 233)
        Me.xtcPdfDocuments.TabIndex = 3
        Me.xtcPdfDocuments.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpDocKunde, Me.xtpDocTransp})
        '
        'xtpDocKunde
        '
        Me.xtpDocKunde.Controls.Add(Me.ucDocKunde)
        Me.xtpDocKunde.Name = "xtpDocKunde"
        Me.xtpDocKunde.Size = New System.Drawing.Size(482, 205)
        Me.xtpDocKunde.Text = "Kunde$"
        '
        'ucDocKunde
        '
        Me.ucDocKunde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocKunde.Location = New System.Drawing.Point(0, 0)
        Me.ucDocKunde.Name = "ucDocKunde"
        Me.ucDocKunde.Size = New System.Drawing.Size(482, 205)
        Me.ucDocKunde.TabIndex = 0
        '
        'xtpDocTransp
        '
        Me.xtpDocTransp.Controls.Add(Me.ucDocTransp)
        Me.xtpDocTransp.Name = "xtpDocTransp"
        Me.xtpDocTransp.Size = New System.Drawing.Size(482, 205)
        Me.xtpDocTransp.Text = "Spediteur$"
        '
        'ucDocTransp
        '
        Me.ucDocTransp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucDocTransp.Location = New System.Drawing.Point(0, 0)
        Me.ucDocTransp.Name = "ucDocTransp"
        Me.ucDocTransp.Size = New System.Drawing.Size(482, 205)
        Me.ucDocTransp.TabIndex = 0
        '
        'ucBMDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.xtcPdfDocuments)
        Me.Name = "ucBMDocuments"
        Me.Size = New System.Drawing.Size(488, 233)
        CType(Me.xtcPdfDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcPdfDocuments.ResumeLayout(False)
        Me.xtpDocKunde.ResumeLayout(False)
        Me.xtpDocTransp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtcPdfDocuments As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpDocKunde As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpDocTransp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDocKunde As ucPDF
    Friend WithEvents ucDocTransp As ucPDF

End Class
