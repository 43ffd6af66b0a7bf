<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlHabFreiRel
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
        Me.uctFreiText5Hab = New ObraBex.MidetorTextEdit()
        Me.uctFreiText4Hab = New ObraBex.MidetorTextEdit()
        Me.uctFreiText3Hab = New ObraBex.MidetorTextEdit()
        Me.uctFreiText2Hab = New ObraBex.MidetorTextEdit()
        Me.uctFreiText1Hab = New ObraBex.MidetorTextEdit()
        Me.uchRelTable5Hab = New ObraBex.WfpHelpEdit()
        Me.uchRelTable4Hab = New ObraBex.WfpHelpEdit()
        Me.uchRelTable3Hab = New ObraBex.WfpHelpEdit()
        Me.uchRelTable2Hab = New ObraBex.WfpHelpEdit()
        Me.uchRelTable1Hab = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uctFreiText5Hab)
        Me.gcForm.Controls.Add(Me.uctFreiText4Hab)
        Me.gcForm.Controls.Add(Me.uctFreiText3Hab)
        Me.gcForm.Controls.Add(Me.uctFreiText2Hab)
        Me.gcForm.Controls.Add(Me.uctFreiText1Hab)
        Me.gcForm.Controls.Add(Me.uchRelTable5Hab)
        Me.gcForm.Controls.Add(Me.uchRelTable4Hab)
        Me.gcForm.Controls.Add(Me.uchRelTable3Hab)
        Me.gcForm.Controls.Add(Me.uchRelTable2Hab)
        Me.gcForm.Controls.Add(Me.uchRelTable1Hab)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'uctFreiText5Hab
        '
        Me.uctFreiText5Hab.Location = New System.Drawing.Point(10, 280)
        Me.uctFreiText5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5Hab.Name = "uctFreiText5Hab"
        Me.uctFreiText5Hab.TabIndex = 9
        Me.uctFreiText5Hab.ValueCaption = "Freitext5$"
        Me.uctFreiText5Hab.ValueMaxLenght = 50
        '
        'uctFreiText4Hab
        '
        Me.uctFreiText4Hab.Location = New System.Drawing.Point(10, 250)
        Me.uctFreiText4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4Hab.Name = "uctFreiText4Hab"
        Me.uctFreiText4Hab.TabIndex = 8
        Me.uctFreiText4Hab.ValueCaption = "Freitext4$"
        Me.uctFreiText4Hab.ValueMaxLenght = 50
        '
        'uctFreiText3Hab
        '
        Me.uctFreiText3Hab.Location = New System.Drawing.Point(10, 220)
        Me.uctFreiText3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3Hab.Name = "uctFreiText3Hab"
        Me.uctFreiText3Hab.TabIndex = 7
        Me.uctFreiText3Hab.ValueCaption = "Freitext3$"
        Me.uctFreiText3Hab.ValueMaxLenght = 50
        '
        'uctFreiText2Hab
        '
        Me.uctFreiText2Hab.Location = New System.Drawing.Point(10, 190)
        Me.uctFreiText2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2Hab.Name = "uctFreiText2Hab"
        Me.uctFreiText2Hab.TabIndex = 6
        Me.uctFreiText2Hab.ValueCaption = "Freitext2$"
        Me.uctFreiText2Hab.ValueMaxLenght = 50
        '
        'uctFreiText1Hab
        '
        Me.uctFreiText1Hab.Location = New System.Drawing.Point(10, 160)
        Me.uctFreiText1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1Hab.Name = "uctFreiText1Hab"
        Me.uctFreiText1Hab.TabIndex = 5
        Me.uctFreiText1Hab.ValueCaption = "Freitext1$"
        Me.uctFreiText1Hab.ValueMaxLenght = 50
        '
        'uchRelTable5Hab
        '
        Me.uchRelTable5Hab.Location = New System.Drawing.Point(10, 130)
        Me.uchRelTable5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5Hab.Name = "uchRelTable5Hab"
        Me.uchRelTable5Hab.TabIndex = 4
        Me.uchRelTable5Hab.ValueCaption = "Reltable5$"
        Me.uchRelTable5Hab.ValueDataTableSQL = Nothing
        '
        'uchRelTable4Hab
        '
        Me.uchRelTable4Hab.Location = New System.Drawing.Point(10, 100)
        Me.uchRelTable4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4Hab.Name = "uchRelTable4Hab"
        Me.uchRelTable4Hab.TabIndex = 3
        Me.uchRelTable4Hab.ValueCaption = "Reltable4$"
        Me.uchRelTable4Hab.ValueDataTableSQL = Nothing
        '
        'uchRelTable3Hab
        '
        Me.uchRelTable3Hab.Location = New System.Drawing.Point(10, 70)
        Me.uchRelTable3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3Hab.Name = "uchRelTable3Hab"
        Me.uchRelTable3Hab.TabIndex = 2
        Me.uchRelTable3Hab.ValueCaption = "Reltable3$"
        Me.uchRelTable3Hab.ValueDataTableSQL = Nothing
        '
        'uchRelTable2Hab
        '
        Me.uchRelTable2Hab.Location = New System.Drawing.Point(10, 40)
        Me.uchRelTable2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2Hab.Name = "uchRelTable2Hab"
        Me.uchRelTable2Hab.TabIndex = 1
        Me.uchRelTable2Hab.ValueCaption = "Reltable2$"
        Me.uchRelTable2Hab.ValueDataTableSQL = Nothing
        '
        'uchRelTable1Hab
        '
        Me.uchRelTable1Hab.Location = New System.Drawing.Point(10, 10)
        Me.uchRelTable1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1Hab.Name = "uchRelTable1Hab"
        Me.uchRelTable1Hab.TabIndex = 0
        Me.uchRelTable1Hab.ValueCaption = "Reltable1$"
        Me.uchRelTable1Hab.ValueDataTableSQL = Nothing
        '
        'ucHabCtrlHabFreiRel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlHabFreiRel"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFreiText5Hab As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText4Hab As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText3Hab As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText2Hab As ObraBex.MidetorTextEdit
    Friend WithEvents uctFreiText1Hab As ObraBex.MidetorTextEdit
    Friend WithEvents uchRelTable5Hab As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable4Hab As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable3Hab As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable2Hab As ObraBex.WfpHelpEdit
    Friend WithEvents uchRelTable1Hab As ObraBex.WfpHelpEdit

End Class
