<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTextGALBEVIK
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lbHeader = New System.Windows.Forms.Label()
        Me.ToolTipCaption = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtValueLong = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(100, 0)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(70, 20)
        Me.txtValue.TabIndex = 8
        '
        'lbHeader
        '
        Me.lbHeader.Location = New System.Drawing.Point(0, 5)
        Me.lbHeader.Name = "lbHeader"
        Me.lbHeader.Size = New System.Drawing.Size(100, 15)
        Me.lbHeader.TabIndex = 7
        Me.lbHeader.Text = "Caption"
        '
        'txtValueLong
        '
        Me.txtValueLong.AutoEllipsis = True
        Me.txtValueLong.BackColor = System.Drawing.Color.Transparent
        Me.txtValueLong.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.txtValueLong.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.txtValueLong.FlatAppearance.BorderSize = 0
        Me.txtValueLong.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.txtValueLong.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.txtValueLong.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtValueLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtValueLong.ForeColor = System.Drawing.Color.Blue
        Me.txtValueLong.ImageKey = "(none)"
        Me.txtValueLong.Location = New System.Drawing.Point(170, 0)
        Me.txtValueLong.Margin = New System.Windows.Forms.Padding(0)
        Me.txtValueLong.Name = "txtValueLong"
        Me.txtValueLong.Size = New System.Drawing.Size(165, 21)
        Me.txtValueLong.TabIndex = 105
        Me.txtValueLong.TabStop = False
        Me.txtValueLong.Text = "..."
        Me.txtValueLong.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.txtValueLong.UseVisualStyleBackColor = False
        Me.txtValueLong.Visible = False
        '
        'ucText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValueLong)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.lbHeader)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucText"
        Me.Size = New System.Drawing.Size(340, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents txtValue As Windows.Forms.TextBox
    Private WithEvents lbHeader As Windows.Forms.Label
    Friend WithEvents ToolTipCaption As Windows.Forms.ToolTip
    Friend WithEvents txtValueLong As Windows.Forms.Button

End Class
