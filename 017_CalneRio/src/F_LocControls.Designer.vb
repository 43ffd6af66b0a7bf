<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LocControls
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Me.lcFormName = New DevExpress.XtraEditors.LabelControl()
        Me.lcControlName = New DevExpress.XtraEditors.LabelControl()
        Me.lcFormnameValue = New DevExpress.XtraEditors.LabelControl()
        Me.lcControlnameValue = New DevExpress.XtraEditors.LabelControl()
        Me.uchStringTyp = New ObraBex.ucHelp()
        Me.meString = New DevExpress.XtraEditors.MemoEdit()
        Me.meControls = New DevExpress.XtraEditors.MemoEdit()
        Me.lcStringSQL = New DevExpress.XtraEditors.LabelControl()
        Me.lcControlIns = New DevExpress.XtraEditors.LabelControl()
        Me.ucnStringID = New ObraBex.ucNumber()
        Me.ucnControlID = New ObraBex.ucNumber()
        Me.sbGenSQL = New DevExpress.XtraEditors.SimpleButton()
        Me.uctString = New ObraBex.ucText()
        Me.sbClipboard = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.meString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meControls.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcFormName
        '
        Me.lcFormName.Location = New System.Drawing.Point(10, 15)
        Me.lcFormName.Name = "lcFormName"
        Me.lcFormName.Size = New System.Drawing.Size(51, 13)
        Me.lcFormName.TabIndex = 0
        Me.lcFormName.Text = "FormName"
        '
        'lcControlName
        '
        Me.lcControlName.Location = New System.Drawing.Point(10, 45)
        Me.lcControlName.Name = "lcControlName"
        Me.lcControlName.Size = New System.Drawing.Size(62, 13)
        Me.lcControlName.TabIndex = 1
        Me.lcControlName.Text = "ControlName"
        '
        'lcFormnameValue
        '
        Me.lcFormnameValue.Location = New System.Drawing.Point(105, 15)
        Me.lcFormnameValue.Name = "lcFormnameValue"
        Me.lcFormnameValue.Size = New System.Drawing.Size(51, 13)
        Me.lcFormnameValue.TabIndex = 2
        Me.lcFormnameValue.Text = "FormName"
        '
        'lcControlnameValue
        '
        Me.lcControlnameValue.Location = New System.Drawing.Point(105, 45)
        Me.lcControlnameValue.Name = "lcControlnameValue"
        Me.lcControlnameValue.Size = New System.Drawing.Size(51, 13)
        Me.lcControlnameValue.TabIndex = 3
        Me.lcControlnameValue.Text = "FormName"
        '
        'uchStringTyp
        '
        Me.uchStringTyp.Location = New System.Drawing.Point(380, 10)
        Me.uchStringTyp.Margin = New System.Windows.Forms.Padding(0)
        Me.uchStringTyp.Name = "uchStringTyp"
        Me.uchStringTyp.Size = New System.Drawing.Size(340, 20)
        Me.uchStringTyp.TabIndex = 4
        Me.uchStringTyp.ValueCaption = "Stringtyp"
        '
        'meString
        '
        Me.meString.Location = New System.Drawing.Point(10, 120)
        Me.meString.Name = "meString"
        Me.meString.Size = New System.Drawing.Size(710, 46)
        Me.meString.TabIndex = 5
        '
        'meControls
        '
        Me.meControls.Location = New System.Drawing.Point(8, 204)
        Me.meControls.Name = "meControls"
        Me.meControls.Size = New System.Drawing.Size(710, 46)
        Me.meControls.TabIndex = 6
        '
        'lcStringSQL
        '
        Me.lcStringSQL.Location = New System.Drawing.Point(10, 105)
        Me.lcStringSQL.Name = "lcStringSQL"
        Me.lcStringSQL.Size = New System.Drawing.Size(48, 13)
        Me.lcStringSQL.TabIndex = 7
        Me.lcStringSQL.Text = "String INS"
        '
        'lcControlIns
        '
        Me.lcControlIns.Location = New System.Drawing.Point(10, 185)
        Me.lcControlIns.Name = "lcControlIns"
        Me.lcControlIns.Size = New System.Drawing.Size(60, 13)
        Me.lcControlIns.TabIndex = 8
        Me.lcControlIns.Text = "Controls INS"
        '
        'ucnStringID
        '
        Me.ucnStringID.Location = New System.Drawing.Point(380, 50)
        Me.ucnStringID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnStringID.Name = "ucnStringID"
        Me.ucnStringID.Size = New System.Drawing.Size(340, 20)
        Me.ucnStringID.TabIndex = 9
        Me.ucnStringID.ValueCaption = "StringID"
        '
        'ucnControlID
        '
        Me.ucnControlID.Location = New System.Drawing.Point(380, 70)
        Me.ucnControlID.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnControlID.Name = "ucnControlID"
        Me.ucnControlID.Size = New System.Drawing.Size(340, 20)
        Me.ucnControlID.TabIndex = 10
        Me.ucnControlID.ValueCaption = "Control ID"
        '
        'sbGenSQL
        '
        Me.sbGenSQL.Location = New System.Drawing.Point(10, 70)
        Me.sbGenSQL.Name = "sbGenSQL"
        Me.sbGenSQL.Size = New System.Drawing.Size(75, 23)
        Me.sbGenSQL.TabIndex = 11
        Me.sbGenSQL.Text = "Gen SQL"
        '
        'uctString
        '
        Me.uctString.Location = New System.Drawing.Point(380, 30)
        Me.uctString.Margin = New System.Windows.Forms.Padding(0)
        Me.uctString.Name = "uctString"
        Me.uctString.Size = New System.Drawing.Size(340, 20)
        Me.uctString.TabIndex = 12
        Me.uctString.ValueCaption = "String"
        Me.uctString.ValueMaxLenght = 0
        '
        'sbClipboard
        '
        Me.sbClipboard.Location = New System.Drawing.Point(105, 70)
        Me.sbClipboard.Name = "sbClipboard"
        Me.sbClipboard.Size = New System.Drawing.Size(110, 23)
        Me.sbClipboard.TabIndex = 13
        Me.sbClipboard.Text = "Add to Clipboard"
        '
        'F_LocControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 258)
        Me.Controls.Add(Me.sbClipboard)
        Me.Controls.Add(Me.uctString)
        Me.Controls.Add(Me.sbGenSQL)
        Me.Controls.Add(Me.ucnControlID)
        Me.Controls.Add(Me.ucnStringID)
        Me.Controls.Add(Me.lcControlIns)
        Me.Controls.Add(Me.lcStringSQL)
        Me.Controls.Add(Me.meControls)
        Me.Controls.Add(Me.meString)
        Me.Controls.Add(Me.uchStringTyp)
        Me.Controls.Add(Me.lcControlnameValue)
        Me.Controls.Add(Me.lcFormnameValue)
        Me.Controls.Add(Me.lcControlName)
        Me.Controls.Add(Me.lcFormName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "F_LocControls"
        Me.Text = "F_LocControls"
        CType(Me.meString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meControls.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lcFormName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcControlName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcFormnameValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcControlnameValue As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchStringTyp As ObraBex.ucHelp
    Friend WithEvents meString As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents meControls As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lcStringSQL As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcControlIns As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnStringID As ObraBex.ucNumber
    Friend WithEvents ucnControlID As ObraBex.ucNumber
    Friend WithEvents sbGenSQL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uctString As ObraBex.ucText
    Friend WithEvents sbClipboard As DevExpress.XtraEditors.SimpleButton
End Class
