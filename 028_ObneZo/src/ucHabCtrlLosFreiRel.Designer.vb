<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlLosFreiRel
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
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uctFreiText5Los = New ObraBex.MidetorTextEdit()
        Me.uctFreiText4Los = New ObraBex.MidetorTextEdit()
        Me.uctFreiText3Los = New ObraBex.MidetorTextEdit()
        Me.uctFreiText2Los = New ObraBex.MidetorTextEdit()
        Me.uctFreiText1Los = New ObraBex.MidetorTextEdit()
        Me.uchRelTable5Los = New ObraBex.WfpHelpEdit()
        Me.uchRelTable4Los = New ObraBex.WfpHelpEdit()
        Me.uchRelTable3Los = New ObraBex.WfpHelpEdit()
        Me.uchRelTable2Los = New ObraBex.WfpHelpEdit()
        Me.uchRelTable1Los = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uctFreiText5Los)
        Me.gcForm.Controls.Add(Me.uctFreiText4Los)
        Me.gcForm.Controls.Add(Me.uctFreiText3Los)
        Me.gcForm.Controls.Add(Me.uctFreiText2Los)
        Me.gcForm.Controls.Add(Me.uctFreiText1Los)
        Me.gcForm.Controls.Add(Me.uchRelTable5Los)
        Me.gcForm.Controls.Add(Me.uchRelTable4Los)
        Me.gcForm.Controls.Add(Me.uchRelTable3Los)
        Me.gcForm.Controls.Add(Me.uchRelTable2Los)
        Me.gcForm.Controls.Add(Me.uchRelTable1Los)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
        '
        'uctFreiText5Los
        '
        Me.uctFreiText5Los.Location = New System.Drawing.Point(10, 280)
        Me.uctFreiText5Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5Los.Name = "uctFreiText5Los"
        Me.uctFreiText5Los.TabIndex = 9
        Me.uctFreiText5Los.ValueCaption = "Freitext5$"
        Me.uctFreiText5Los.ValueMaxLenght = 50
        '
        'uctFreiText4Los
        '
        Me.uctFreiText4Los.Location = New System.Drawing.Point(10, 250)
        Me.uctFreiText4Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4Los.Name = "uctFreiText4Los"
        Me.uctFreiText4Los.TabIndex = 8
        Me.uctFreiText4Los.ValueCaption = "Freitext4$"
        Me.uctFreiText4Los.ValueMaxLenght = 50
        '
        'uctFreiText3Los
        '
        Me.uctFreiText3Los.Location = New System.Drawing.Point(10, 220)
        Me.uctFreiText3Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3Los.Name = "uctFreiText3Los"
        Me.uctFreiText3Los.TabIndex = 7
        Me.uctFreiText3Los.ValueCaption = "Freitext3$"
        Me.uctFreiText3Los.ValueMaxLenght = 50
        '
        'uctFreiText2Los
        '
        Me.uctFreiText2Los.Location = New System.Drawing.Point(10, 190)
        Me.uctFreiText2Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2Los.Name = "uctFreiText2Los"
        Me.uctFreiText2Los.TabIndex = 6
        Me.uctFreiText2Los.ValueCaption = "Freitext2$"
        Me.uctFreiText2Los.ValueMaxLenght = 50
        '
        'uctFreiText1Los
        '
        Me.uctFreiText1Los.Location = New System.Drawing.Point(10, 160)
        Me.uctFreiText1Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1Los.Name = "uctFreiText1Los"
        Me.uctFreiText1Los.TabIndex = 5
        Me.uctFreiText1Los.ValueCaption = "Freitext1$"
        Me.uctFreiText1Los.ValueMaxLenght = 50
        '
        'uchRelTable5Los
        '
        Me.uchRelTable5Los.Location = New System.Drawing.Point(10, 130)
        Me.uchRelTable5Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Los.Name = "uchRelTable5Los"
        Me.uchRelTable5Los.TabIndex = 4
        Me.uchRelTable5Los.ValueCaption = "Reltable5$"
        Me.uchRelTable5Los.ValueDataTableSQL = Nothing
        '
        'uchRelTable4Los
        '
        Me.uchRelTable4Los.Location = New System.Drawing.Point(10, 100)
        Me.uchRelTable4Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Los.Name = "uchRelTable4Los"
        Me.uchRelTable4Los.TabIndex = 3
        Me.uchRelTable4Los.ValueCaption = "Reltable4$"
        Me.uchRelTable4Los.ValueDataTableSQL = Nothing
        '
        'uchRelTable3Los
        '
        Me.uchRelTable3Los.Location = New System.Drawing.Point(10, 70)
        Me.uchRelTable3Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Los.Name = "uchRelTable3Los"
        Me.uchRelTable3Los.TabIndex = 2
        Me.uchRelTable3Los.ValueCaption = "Reltable3$"
        Me.uchRelTable3Los.ValueDataTableSQL = Nothing
        '
        'uchRelTable2Los
        '
        Me.uchRelTable2Los.Location = New System.Drawing.Point(10, 40)
        Me.uchRelTable2Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Los.Name = "uchRelTable2Los"
        Me.uchRelTable2Los.TabIndex = 1
        Me.uchRelTable2Los.ValueCaption = "Reltable2$"
        Me.uchRelTable2Los.ValueDataTableSQL = Nothing
        '
        'uchRelTable1Los
        '
        Me.uchRelTable1Los.Location = New System.Drawing.Point(10, 10)
        Me.uchRelTable1Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Los.Name = "uchRelTable1Los"
        Me.uchRelTable1Los.TabIndex = 0
        Me.uchRelTable1Los.ValueCaption = "Reltable1$"
        Me.uchRelTable1Los.ValueDataTableSQL = Nothing
        '
        'ucHabCtrlLosFreiRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlLosFreiRel"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable3Los As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable2Los As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable1Los As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable5Los As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable4Los As ObraBex.WfpHelpEdit
    Friend WithEvents uctFreiText5Los As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText4Los As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText3Los As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText2Los As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText1Los As ObraBex.MidetorTextEdit
End Class
