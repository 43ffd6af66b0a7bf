<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGridFormatExpressionEditor
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbRules = New DevExpress.XtraEditors.ListBoxControl()
        Me.cbeColumn = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.teExpression = New DevExpress.XtraEditors.TextEdit()
        Me.cbeFormat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.sbAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.sbRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'cbeColumn
        '
        Me.cbeColumn.Location = New System.Drawing.Point(5, 5)
        Me.cbeColumn.Name = "cbeColumn"
        Me.cbeColumn.Size = New System.Drawing.Size(150, 20)
        Me.cbeColumn.TabIndex = 0
        '
        'teExpression
        '
        Me.teExpression.Location = New System.Drawing.Point(160, 5)
        Me.teExpression.Name = "teExpression"
        Me.teExpression.Size = New System.Drawing.Size(250, 20)
        Me.teExpression.TabIndex = 1
        '
        'cbeFormat
        '
        Me.cbeFormat.Location = New System.Drawing.Point(415, 5)
        Me.cbeFormat.Name = "cbeFormat"
        Me.cbeFormat.Properties.Items.AddRange(New Object() {"Red Fill", "Green Fill", "Yellow Fill", "Red Text", "Green Text", "Bold Text", "Italic Text", "Strikeout Text"})
        Me.cbeFormat.Size = New System.Drawing.Size(120, 20)
        Me.cbeFormat.TabIndex = 2
        '
        'sbAdd
        '
        Me.sbAdd.Location = New System.Drawing.Point(540, 4)
        Me.sbAdd.Name = "sbAdd"
        Me.sbAdd.Size = New System.Drawing.Size(30, 22)
        Me.sbAdd.TabIndex = 3
        Me.sbAdd.Text = "+"
        '
        'sbRemove
        '
        Me.sbRemove.Location = New System.Drawing.Point(575, 4)
        Me.sbRemove.Name = "sbRemove"
        Me.sbRemove.Size = New System.Drawing.Size(30, 22)
        Me.sbRemove.TabIndex = 4
        Me.sbRemove.Text = "-"
        '
        'lbRules
        '
        Me.lbRules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbRules.Location = New System.Drawing.Point(5, 32)
        Me.lbRules.Name = "lbRules"
        Me.lbRules.Size = New System.Drawing.Size(600, 263)
        Me.lbRules.TabIndex = 5
        '
        'ucGridFormatExpressionEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbRules)
        Me.Controls.Add(Me.sbRemove)
        Me.Controls.Add(Me.sbAdd)
        Me.Controls.Add(Me.cbeFormat)
        Me.Controls.Add(Me.teExpression)
        Me.Controls.Add(Me.cbeColumn)
        Me.MinimumSize = New System.Drawing.Size(610, 300)
        Me.Name = "ucGridFormatExpressionEditor"
        Me.Size = New System.Drawing.Size(610, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbRules As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents cbeColumn As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents teExpression As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cbeFormat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbRemove As DevExpress.XtraEditors.SimpleButton
End Class
