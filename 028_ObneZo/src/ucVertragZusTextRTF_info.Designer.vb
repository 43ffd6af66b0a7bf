<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVertragZusTextRTF_info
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
        Me.recRich = New DevExpress.XtraRichEdit.RichEditControl()
        Me.lueVorlageZusText = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.lueVorlageZusText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'recRich
        '
        Me.recRich.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Draft
        Me.recRich.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.recRich.Location = New System.Drawing.Point(0, 0)
        Me.recRich.Name = "recRich"
        Me.recRich.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.recRich.Options.HorizontalScrollbar.Visibility = DevExpress.XtraRichEdit.RichEditScrollbarVisibility.Hidden
        Me.recRich.Options.Printing.PrintPreviewFormKind = DevExpress.XtraRichEdit.PrintPreviewFormKind.Bars
        Me.recRich.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.recRich.ReadOnly = True
        Me.recRich.Size = New System.Drawing.Size(313, 105)
        Me.recRich.TabIndex = 17
        Me.recRich.Text = "xxx"
        '
        'lueVorlageZusText
        '
        Me.lueVorlageZusText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lueVorlageZusText.Location = New System.Drawing.Point(0, 105)
        Me.lueVorlageZusText.Name = "lueVorlageZusText"
        Me.lueVorlageZusText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueVorlageZusText.Size = New System.Drawing.Size(315, 20)
        Me.lueVorlageZusText.TabIndex = 18
        '
        'ucVertragZusTextRTF_info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lueVorlageZusText)
        Me.Controls.Add(Me.recRich)
        Me.Name = "ucVertragZusTextRTF_info"
        Me.Size = New System.Drawing.Size(313, 125)
        CType(Me.lueVorlageZusText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents lueVorlageZusText As DevExpress.XtraEditors.LookUpEdit
End Class
