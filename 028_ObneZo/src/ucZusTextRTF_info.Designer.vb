<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucZusTextRTF_info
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
        Me.recRich = New DevExpress.XtraRichEdit.RichEditControl()
        Me.lueVorlageZusText = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.lueVorlageZusText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'recRich
        '
        Me.recRich.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Draft
        Me.recRich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recRich.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.recRich.Location = New System.Drawing.Point(0, 0)
        Me.recRich.Name = "recRich"
        Me.recRich.Options.DocumentSaveOptions.CurrentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
        Me.recRich.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.recRich.Options.HorizontalScrollbar.Visibility = DevExpress.XtraRichEdit.RichEditScrollbarVisibility.Hidden
        Me.recRich.Options.Printing.PrintPreviewFormKind = DevExpress.XtraRichEdit.PrintPreviewFormKind.Standard
        Me.recRich.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.recRich.ReadOnly = True
        Me.recRich.Size = New System.Drawing.Size(315, 105)
        Me.recRich.TabIndex = 17
        Me.recRich.Text = "xxx"
        '
        'lueVorlageZusText
        '
        Me.lueVorlageZusText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lueVorlageZusText.Location = New System.Drawing.Point(0, 105)
        Me.lueVorlageZusText.Name = "lueVorlageZusText"
        Me.lueVorlageZusText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueVorlageZusText.Size = New System.Drawing.Size(315, 20)
        Me.lueVorlageZusText.TabIndex = 18
        '
        'ucZusTextRTF_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.recRich)
        Me.Controls.Add(Me.lueVorlageZusText)
        Me.Name = "ucZusTextRTF_info"
        Me.Size = New System.Drawing.Size(315, 125)
        CType(Me.lueVorlageZusText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents lueVorlageZusText As DevExpress.XtraEditors.LookUpEdit

End Class
