<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRTFRLP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucRTFRLP))
        Me.Font_dialog = New System.Windows.Forms.FontDialog()
        Me.File_Dialog = New System.Windows.Forms.OpenFileDialog()
        Me.Color_Dialog = New System.Windows.Forms.ColorDialog()
        Me.doc_Print = New System.Drawing.Printing.PrintDocument()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.richTextBox = New System.Windows.Forms.RichTextBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsb_Open = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Print = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb_Cut = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Copy = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Paste = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscb_FontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tsb_Bold = New System.Windows.Forms.ToolStripButton()
        Me.tsb_Italic = New System.Windows.Forms.ToolStripButton()
        Me.tsb_FontDialog = New System.Windows.Forms.ToolStripButton()
        Me.tss = New System.Windows.Forms.ToolStripSeparator()
        Me.tsb_ForeColorDialog = New System.Windows.Forms.ToolStripButton()
        Me.tsb_BackColorDialog = New System.Windows.Forms.ToolStripButton()
        Me.tsb_ZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.tsb_ZoomMinus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'File_Dialog
        '
        Me.File_Dialog.FileName = "OpenFileDialog1"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.richTextBox)
        Me.ToolStripContainer1.ContentPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(440, 110)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(440, 135)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tsMain)
        '
        'richTextBox
        '
        Me.richTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.richTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.richTextBox.HideSelection = False
        Me.richTextBox.Location = New System.Drawing.Point(0, 0)
        Me.richTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.richTextBox.MaxLength = 1000
        Me.richTextBox.Name = "richTextBox"
        Me.richTextBox.Size = New System.Drawing.Size(440, 110)
        Me.richTextBox.TabIndex = 0
        Me.richTextBox.Text = ""
        '
        'tsMain
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMain.Location = New System.Drawing.Point(3, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(41, 25)
        Me.tsMain.TabIndex = 3
        Me.tsMain.Visible = False
        '
        'tsb_Open
        '
        Me.tsb_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Open.Image = CType(resources.GetObject("tsb_Open.Image"), System.Drawing.Image)
        Me.tsb_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Open.Name = "tsb_Open"
        Me.tsb_Open.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Open.Text = "&Open"
        '
        'tsb_Print
        '
        Me.tsb_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Print.Image = CType(resources.GetObject("tsb_Print.Image"), System.Drawing.Image)
        Me.tsb_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Print.Name = "tsb_Print"
        Me.tsb_Print.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Print.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsb_Cut
        '
        Me.tsb_Cut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Cut.Image = CType(resources.GetObject("tsb_Cut.Image"), System.Drawing.Image)
        Me.tsb_Cut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Cut.Name = "tsb_Cut"
        Me.tsb_Cut.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Cut.Text = "C&ut"
        '
        'tsb_Copy
        '
        Me.tsb_Copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Copy.Image = CType(resources.GetObject("tsb_Copy.Image"), System.Drawing.Image)
        Me.tsb_Copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Copy.Name = "tsb_Copy"
        Me.tsb_Copy.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Copy.Text = "&Copy"
        '
        'tsb_Paste
        '
        Me.tsb_Paste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Paste.Image = CType(resources.GetObject("tsb_Paste.Image"), System.Drawing.Image)
        Me.tsb_Paste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Paste.Name = "tsb_Paste"
        Me.tsb_Paste.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Paste.Text = "&Paste"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tscb_FontSize
        '
        Me.tscb_FontSize.AutoSize = False
        Me.tscb_FontSize.DropDownWidth = 30
        Me.tscb_FontSize.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tscb_FontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.tscb_FontSize.MaxLength = 4
        Me.tscb_FontSize.Name = "tscb_FontSize"
        Me.tscb_FontSize.Size = New System.Drawing.Size(42, 23)
        Me.tscb_FontSize.Text = "8,25"
        '
        'tsb_Bold
        '
        Me.tsb_Bold.CheckOnClick = True
        Me.tsb_Bold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Bold.Image = CType(resources.GetObject("tsb_Bold.Image"), System.Drawing.Image)
        Me.tsb_Bold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Bold.Name = "tsb_Bold"
        Me.tsb_Bold.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Bold.Text = "tsb_FontDialog"
        '
        'tsb_Italic
        '
        Me.tsb_Italic.CheckOnClick = True
        Me.tsb_Italic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_Italic.Image = CType(resources.GetObject("tsb_Italic.Image"), System.Drawing.Image)
        Me.tsb_Italic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Italic.Name = "tsb_Italic"
        Me.tsb_Italic.Size = New System.Drawing.Size(23, 22)
        Me.tsb_Italic.Text = "tsb_ForeColorDialog"
        '
        'tsb_FontDialog
        '
        Me.tsb_FontDialog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_FontDialog.Image = CType(resources.GetObject("tsb_FontDialog.Image"), System.Drawing.Image)
        Me.tsb_FontDialog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_FontDialog.Name = "tsb_FontDialog"
        Me.tsb_FontDialog.Size = New System.Drawing.Size(23, 22)
        Me.tsb_FontDialog.Text = "tsb_BackColorDialog"
        '
        'tss
        '
        Me.tss.Name = "tss"
        Me.tss.Size = New System.Drawing.Size(6, 25)
        '
        'tsb_ForeColorDialog
        '
        Me.tsb_ForeColorDialog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ForeColorDialog.Image = CType(resources.GetObject("tsb_ForeColorDialog.Image"), System.Drawing.Image)
        Me.tsb_ForeColorDialog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ForeColorDialog.Name = "tsb_ForeColorDialog"
        Me.tsb_ForeColorDialog.Size = New System.Drawing.Size(23, 22)
        Me.tsb_ForeColorDialog.Text = "ToolStripButton9"
        '
        'tsb_BackColorDialog
        '
        Me.tsb_BackColorDialog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_BackColorDialog.Image = CType(resources.GetObject("tsb_BackColorDialog.Image"), System.Drawing.Image)
        Me.tsb_BackColorDialog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_BackColorDialog.Name = "tsb_BackColorDialog"
        Me.tsb_BackColorDialog.Size = New System.Drawing.Size(23, 22)
        Me.tsb_BackColorDialog.Text = "ToolStripButton10"
        '
        'tsb_ZoomPlus
        '
        Me.tsb_ZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ZoomPlus.Image = CType(resources.GetObject("tsb_ZoomPlus.Image"), System.Drawing.Image)
        Me.tsb_ZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ZoomPlus.Name = "tsb_ZoomPlus"
        Me.tsb_ZoomPlus.Size = New System.Drawing.Size(23, 22)
        Me.tsb_ZoomPlus.Text = "ToolStripButton1"
        '
        'tsb_ZoomMinus
        '
        Me.tsb_ZoomMinus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsb_ZoomMinus.Image = CType(resources.GetObject("tsb_ZoomMinus.Image"), System.Drawing.Image)
        Me.tsb_ZoomMinus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ZoomMinus.Name = "tsb_ZoomMinus"
        Me.tsb_ZoomMinus.Size = New System.Drawing.Size(23, 22)
        Me.tsb_ZoomMinus.Text = "ToolStripButton2"
        '
        'ucRTF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Name = "ucRTF"
        Me.Size = New System.Drawing.Size(440, 135)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Font_dialog As System.Windows.Forms.FontDialog
    Friend WithEvents File_Dialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Color_Dialog As System.Windows.Forms.ColorDialog
    Friend WithEvents doc_Print As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsb_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsb_Cut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Paste As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tscb_FontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsb_Bold As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_Italic As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_FontDialog As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsb_ForeColorDialog As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_BackColorDialog As System.Windows.Forms.ToolStripButton
    Friend WithEvents richTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents tsb_ZoomPlus As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsb_ZoomMinus As System.Windows.Forms.ToolStripButton

End Class
