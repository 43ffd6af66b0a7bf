<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCheckbox
   Inherits DevExpress.XtraEditors.XtraUserControl 'System.Windows.Forms.UserControl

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
      Me.components = New System.ComponentModel.Container
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCheckbox))
      Me.cbValue = New DevExpress.XtraEditors.CheckEdit
      Me.lbHeader = New DevExpress.XtraEditors.LabelControl
      Me.icCheckBox = New DevExpress.Utils.ImageCollection(Me.components)
      CType(Me.cbValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'cbValue
      '
      Me.cbValue.Location = New System.Drawing.Point(100, 0)
      Me.cbValue.Margin = New System.Windows.Forms.Padding(0)
      Me.cbValue.Name = "cbValue"
      Me.cbValue.Properties.AutoHeight = False
      Me.cbValue.Properties.Caption = ""
      Me.cbValue.Properties.FullFocusRect = True
      Me.cbValue.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
      Me.cbValue.Properties.GlyphVerticalAlignment = DevExpress.Utils.VertAlignment.Center
      Me.cbValue.Size = New System.Drawing.Size(18, 16)
      Me.cbValue.TabIndex = 5
      '
      'lbHeader
      '
      Me.lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
      Me.lbHeader.Location = New System.Drawing.Point(0, 5)
      Me.lbHeader.Margin = New System.Windows.Forms.Padding(0)
      Me.lbHeader.Name = "lbHeader"
      Me.lbHeader.Size = New System.Drawing.Size(100, 15)
      Me.lbHeader.TabIndex = 6
      Me.lbHeader.Text = "Caption"
      '
      'icCheckBox
      '
      Me.icCheckBox.ImageSize = New System.Drawing.Size(225, 225)
      Me.icCheckBox.ImageStream = CType(resources.GetObject("icCheckBox.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
      Me.icCheckBox.Images.SetKeyName(0, "checked")
      Me.icCheckBox.Images.SetKeyName(1, "unchecked")
      '
      'ucCheckbox
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.lbHeader)
      Me.Controls.Add(Me.cbValue)
      Me.Margin = New System.Windows.Forms.Padding(0)
      Me.Name = "ucCheckbox"
      Me.Size = New System.Drawing.Size(336, 20)
      CType(Me.cbValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents cbValue As DevExpress.XtraEditors.CheckEdit
   Friend WithEvents lbHeader As DevExpress.XtraEditors.LabelControl
   Friend WithEvents icCheckBox As DevExpress.Utils.ImageCollection

End Class
