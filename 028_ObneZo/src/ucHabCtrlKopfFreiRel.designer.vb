<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopfFreiRel
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uctFreiText5 = New ObraBex.MidetorTextEdit()
        Me.uctFreiText4 = New ObraBex.MidetorTextEdit()
        Me.uctFreiText3 = New ObraBex.MidetorTextEdit()
        Me.uctFreiText2 = New ObraBex.MidetorTextEdit()
        Me.uctFreiText1 = New ObraBex.MidetorTextEdit()
        Me.uchRelTable5 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable4 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable3 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable2 = New ObraBex.WfpHelpEdit()
        Me.uchRelTable1 = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uctFreiText5)
        Me.gcForm.Controls.Add(Me.uctFreiText4)
        Me.gcForm.Controls.Add(Me.uctFreiText3)
        Me.gcForm.Controls.Add(Me.uctFreiText2)
        Me.gcForm.Controls.Add(Me.uctFreiText1)
        Me.gcForm.Controls.Add(Me.uchRelTable5)
        Me.gcForm.Controls.Add(Me.uchRelTable4)
        Me.gcForm.Controls.Add(Me.uchRelTable3)
        Me.gcForm.Controls.Add(Me.uchRelTable2)
        Me.gcForm.Controls.Add(Me.uchRelTable1)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 4
        Me.gcForm.Text = "GroupControl1"
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(10, 280)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.TabIndex = 9
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(10, 250)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.TabIndex = 8
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(10, 220)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.TabIndex = 7
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(10, 190)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.TabIndex = 6
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(10, 160)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.TabIndex = 5
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(10, 130)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.TabIndex = 4
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.ValueDataTableSQL = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(10, 100)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.TabIndex = 3
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.ValueDataTableSQL = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(10, 70)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.TabIndex = 2
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.ValueDataTableSQL = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(10, 40)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.TabIndex = 1
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.ValueDataTableSQL = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(10, 10)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.TabIndex = 0
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.ValueDataTableSQL = Nothing
        '
        'ucHabCtrlKopfFreiRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlKopfFreiRel"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable3 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable2 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable1 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable5 As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable4 As ObraBex.WfpHelpEdit
    Friend WithEvents uctFreiText5 As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText4 As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText3 As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText2 As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText1 As ObraBex.MidetorTextEdit

End Class
