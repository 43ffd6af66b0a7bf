<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCheckbox
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCheckbox))
        Me.cbValue = New DevExpress.XtraEditors.CheckEdit()
        Me.lbHeader = New DevExpress.XtraEditors.LabelControl()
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
        Me.cbValue.Properties.ContentAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cbValue.Properties.FullFocusRect = True
        Me.cbValue.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cbValue.Properties.GlyphVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.cbValue.Size = New System.Drawing.Size(18, 18)
        Me.cbValue.TabIndex = 5
        '
        'lbHeader
        '
        Me.lbHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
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
        Me.Controls.Add(Me.cbValue)
        Me.Controls.Add(Me.lbHeader)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucCheckbox"
        Me.Size = New System.Drawing.Size(336, 20)
        CType(Me.cbValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
